Imports System.IO

Public Class clsLogData

    ''' <summary>
    ''' Shared by the whole process and Nothing until the first AddRunRecord creates it.
    ''' </summary>
    Public Shared RunRecordSet As DataSet

    ''' <summary>
    ''' This overload leaves PageCount as DBNull in the row.
    ''' </summary>
    Public Shared Sub AddRunRecord(ByVal FileName As String, ByVal SuccessType As String)
        If RunRecordSet Is Nothing Then
            InitSharedClass()
        End If
        'Add to the runrecord table.
        Dim dt As DataTable
        dt = RunRecordSet.Tables("RunRecords")
        Dim dr As DataRow
        dr = dt.NewRow()
        Dim fileSize As Int32
        'Try to stat the file to get the length.....
        Dim finfo As FileInfo
        finfo = New FileInfo(FileName)
        If finfo.Exists() Then
            ' Stays 0 when the file does not exist. CInt throws OverflowException for files over
            ' 2,147,483,647 bytes.
            fileSize = CInt(finfo.Length())
        End If
        dr("FileName") = FileName
        dr("FileSize") = fileSize
        dr("SuccessType") = SuccessType
        dr("TimeStamp") = DateTime.Now
        dt.Rows.Add(dr)
    End Sub
    'This one was added to the code on May 28, 2011 to allow for tracking the page count of the files processed.
    Public Shared Sub AddRunRecord(ByVal FileName As String, ByVal SuccessType As String, ByVal PageCount As Integer)
        If RunRecordSet Is Nothing Then
            InitSharedClass()
        End If
        'Add to the runrecord table.
        Dim dt As DataTable
        dt = RunRecordSet.Tables("RunRecords")
        Dim dr As DataRow
        dr = dt.NewRow()
        Dim fileSize As Int32
        'Try to stat the file to get the length.....
        Dim finfo As FileInfo
        finfo = New FileInfo(FileName)
        If finfo.Exists() Then
            fileSize = CInt(finfo.Length())
        End If
        dr("FileName") = FileName
        dr("FileSize") = fileSize
        dr("SuccessType") = SuccessType
        dr("TimeStamp") = DateTime.Now
        dr("PageCount") = PageCount
        dt.Rows.Add(dr)
    End Sub
    Public Shared Sub InitSharedClass()
        ' Replaces any existing set, dropping all logged rows. Table and column names must match
        ' those used by AddRunRecord and frmLogViewer.
        RunRecordSet = New DataSet("RunRecordSet")
        'RunRecords holds one row per file despooled
        Dim RunRecords As New DataTable("RunRecords")

        'Filename, filesize, result, timestamp, pagecount
        RunRecords.Columns.Add("FileName", Type.GetType("System.String"))
        RunRecords.Columns.Add("FileSize", Type.GetType("System.Int32"))
        RunRecords.Columns.Add("SuccessType", Type.GetType("System.String"))
        RunRecords.Columns.Add("TimeStamp", Type.GetType("System.DateTime"))
        RunRecords.Columns.Add("PageCount", Type.GetType("System.Int32"))
        RunRecordSet.Tables.Add(RunRecords)

    End Sub
    Public Shared Sub SaveDataSet(ByVal FileName As String)
        ' Writes the data without the schema and overwrites any existing file. A DBNull PageCount
        ' gets no element.
        RunRecordSet.WriteXml(FileName)
    End Sub
End Class
