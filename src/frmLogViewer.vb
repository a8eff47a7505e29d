Public Class frmLogViewer

    ''' <summary>
    ''' Only the rows go. The table and its columns stay for later AddRunRecord calls.
    ''' </summary>
    Private Sub btnClearLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearLog.Click
        clsLogData.RunRecordSet.Tables("RunRecords").Rows.Clear()
        gridLog.DataSource = clsLogData.RunRecordSet.Tables("RunRecords")

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnSaveLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveLog.Click
        Dim ret As System.Windows.Forms.DialogResult
        ret = SaveLog.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            clsLogData.SaveDataSet(SaveLog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' The data set exists only after the first AddRunRecord. A cleared log keeps it, so the
    ''' buttons stay enabled.
    ''' </summary>
    Private Sub frmLogViewer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'Check to see it the log is empty
        If clsLogData.RunRecordSet Is Nothing Then
            btnSaveLog.Enabled = False
            btnClearLog.Enabled = False
        Else
            btnSaveLog.Enabled = True
            btnClearLog.Enabled = True
            'Update the current log with records
            gridLog.DataSource = clsLogData.RunRecordSet.Tables("RunRecords")
        End If
    End Sub
End Class
