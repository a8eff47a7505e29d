Imports UglyToad.PdfPig.Content
Imports UglyToad.PdfPig.Writer

Public Class PrintTests

    Private Shared Function WritePdf(ByVal Folder As String, ByVal Name As String, ByVal Pages As Integer) As String
        Dim builder As New PdfDocumentBuilder()
        For i As Integer = 1 To Pages
            builder.AddPage(PageSize.A4)
        Next
        Dim file As String = Path.Combine(Folder, Name)
        IO.File.WriteAllBytes(file, builder.Build())
        Return file
    End Function

    Private Shared Function Logged() As DataRowCollection
        Return clsLogData.RunRecordSet.Tables("RunRecords").Rows
    End Function

    <Fact>
    Public Sub ExecutePrintsEveryPageOfEachPdfLogsItsPageCountAndEmptiesTheList()
        Dim folder As String = NewFolder()
        Dim three As String = WritePdf(folder, "a.pdf", 3), five As String = WritePdf(folder, "b.pdf", 5)
        ' Logged is checked against this run's rows alone, so the shared table is expected to
        ' start empty here.
        clsLogData.InitSharedClass()
        Using frm As New frmMain()
            frm.Show()
            AddToList(frm, three, five)
            Dim printed() As String = Printing(Sub() frm.btnExecute.PerformClick())
            Assert.Equal({"Printed " & three & " pages 0-2", "Printed " & five & " pages 0-4"}, printed)
            Assert.Empty(frm.lstFilesToPrint.Items)
        End Using
        Assert.Equal({"sent 3", "sent 5"}, Logged().Cast(Of DataRow).Select(Function(r) r("SuccessType") & " " & r("PageCount")))
    End Sub

    <Fact>
    Public Sub AFileThatFailsIsReportedAndLoggedFailedAndTheNextIsPrinted()
        Dim folder As String = NewFolder()
        Dim files() As String = {MakeFile(folder, "bad.pdf"), MakeFile(folder, "notes.txt"), MakeFile(folder, "a.doc")}
        clsLogData.InitSharedClass()
        Using frm As New frmMain()
            Dim said As List(Of String) = Nothing
            ' Output is captured while the failure boxes are answered. DoPrintList runs without
            ' the window being shown.
            Dim printed() As String = Printing(Sub() said = Answering("OK", Sub() frm.DoPrintList(files)))
            Assert.Equal({"Printed " & files(2)}, printed)
            Assert.Equal(2, said.Count)
            Assert.All(said, Sub(s) Assert.StartsWith("Print job failed: ", s))
        End Using
        Assert.Equal({"failed", "failed", "sent"}, Logged().Cast(Of DataRow).Select(Function(r) CStr(r("SuccessType"))))
        ' A file that fails to open has no page count to log.
        Assert.Equal(DBNull.Value, Logged()(0)("PageCount"))
    End Sub

    <Fact>
    Public Sub OfficeDocumentsArePrintedThroughTheirProgramsAndLoggedSent()
        Dim folder As String = NewFolder()
        Dim xls As String = Path.Combine(folder, "c.xls")
        ' ExcelWorkbook reads the sheets with ExcelDataReader, so a real workbook is copied in.
        ' Its sheets, One, Two and Three, each print a line in that order.
        IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "three-sheets.xls"), xls)
        Dim files() As String = {MakeFile(folder, "a.doc"), MakeFile(folder, "b.rtf"), xls, MakeFile(folder, "d.ppt")}
        clsLogData.InitSharedClass()
        Using frm As New frmMain()
            Dim printed() As String = Printing(Sub() frm.DoPrintList(files))
            Assert.Equal({"Printed " & files(0), "Printed " & files(1), "Printed " & xls & " sheet One", "Printed " & xls & " sheet Two", "Printed " & xls & " sheet Three", "Printed " & files(3)}, printed)
        End Using
        ' Each Office file gets one row logged "sent" with a null page count, in list order, even
        ' the workbook that printed three sheets.
        Assert.Equal(files, Logged().Cast(Of DataRow).Where(Function(r) r("SuccessType") = "sent" AndAlso r.IsNull("PageCount")).Select(Function(r) r("FileName")))
    End Sub
End Class
