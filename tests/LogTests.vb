''' <summary>
''' Tests the log viewer opened from the main window against clsLogData's shared run-record set.
''' ViewLog opens the viewer through View &gt; Log and uses WhenShown to hand it to a callback; any
''' other modal dialog, such as the save dialog, is answered with Save. Shown reduces the viewer's
''' button states and grid rows to one string for comparison. The test resets the shared record set
''' before its first view, then reads the saved XML back with a DataSet to check each column.
''' </summary>
Public Class LogTests

    ''' <summary>
    ''' Opens View > Log from the main window and hands the viewer to WhileOpen, which must close it.
    ''' A file dialog that the viewer opens is answered with Save.
    ''' </summary>
    Private Shared Sub ViewLog(ByVal WhileOpen As Action(Of frmLogViewer))
        Using frm As New frmMain()
            frm.Show()
            ' Both the viewer and its save dialog are modal, so the type test tells them apart.
            ' The menu click returns only after the viewer closes, which is why WhileOpen has to
            ' close it.
            WhenShown(Function(f) f.Modal, Sub(dialog)
                          If TypeOf dialog Is frmLogViewer Then
                              WhileOpen(CType(dialog, frmLogViewer))
                          Else
                              Click(dialog, "Save")
                          End If
                      End Sub, Sub() frm.LogToolStripMenuItem.PerformClick())
        End Using
    End Sub

    Private Shared Function Shown(ByVal viewer As frmLogViewer) As String
        Dim rows As New List(Of String)
        For Each row As DataGridViewRow In viewer.gridLog.Rows
            If Not row.IsNewRow Then
                ' The grid's blank new-entry row is skipped. A missing page count joins as an
                ' empty string, so a failed row reads "failed " with a trailing space.
                rows.Add(row.Cells("SuccessType").Value & " " & row.Cells("PageCount").Value)
            End If
        Next
        ' The two Enabled flags join as "True" or "False", ahead of the row list.
        Return viewer.btnSaveLog.Enabled & " " & viewer.btnClearLog.Enabled & ": " & String.Join(", ", rows)
    End Function

    <Fact>
    Public Sub ViewLogShowsTheLoggedRowsSavesThemToXmlAndClearsThem()
        Dim folder As String = NewFolder()
        Dim file As String = MakeFile(folder, "a.pdf"), saved As String = Path.Combine(folder, "log.xml")
        ' With no record set at all, the first view is expected to show no rows and both buttons
        ' disabled.
        clsLogData.RunRecordSet = Nothing
        Dim before As String = "", after As String = ""
        ViewLog(Sub(viewer)
                    before = Shown(viewer)
                    viewer.btnClose.PerformClick()
                End Sub)
        clsLogData.AddRunRecord(file, "sent", 3)
        ' No page count is passed here, so this row's PageCount stays null.
        clsLogData.AddRunRecord(file, "failed")
        ViewLog(Sub(viewer)
                    before &= " / " & Shown(viewer)
                    ' The save dialog this opens is answered with Save by ViewLog, so the log is
                    ' written to this preset path.
                    viewer.SaveLog.FileName = saved
                    viewer.btnSaveLog.PerformClick()
                    viewer.btnClearLog.PerformClick()
                    after = Shown(viewer)
                    viewer.btnClose.PerformClick()
                End Sub)
        ' The first view gives "False False: " and the second gives "True True: sent 3, failed ",
        ' joined by " / ".
        Assert.Equal("False False:  / True True: sent 3, failed ", before)
        Assert.Equal("True True: ", after)

        Dim back As New DataSet()
        back.ReadXml(saved)
        ' Rows come back in the order they were added.
        Dim rows As DataRowCollection = back.Tables("RunRecords").Rows
        Assert.Equal({file, "sent", "3"}, {rows(0)("FileName"), rows(0)("SuccessType"), rows(0)("PageCount")})
        Assert.Equal({"failed", "True"}, {rows(1)("SuccessType"), rows(1).IsNull("PageCount").ToString()})
        ' MakeFile wrote "text of a.pdf", which is 13 bytes, so FileSize reads back as "13".
        Assert.Equal(New FileInfo(file).Length.ToString(), rows(1)("FileSize"))

        ' Only the record added after the clear remains, so Clear empties the shared table itself.
        clsLogData.AddRunRecord(file, "sent")
        Assert.Single(clsLogData.RunRecordSet.Tables("RunRecords").Rows)
    End Sub
End Class
