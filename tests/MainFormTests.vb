Imports System.Reflection

Public Class MainFormTests

    ''' <summary>
    ''' Starts the program as its Main does, hands the main window to WhileOpen once it shows, and
    ''' returns when the program ends.
    ''' </summary>
    Private Shared Sub RunProgram(ByVal WhileOpen As Action(Of frmMain))
        ' Run blocks until the program ends, so WhileOpen must close the main window or end the
        ' program. The polling timer fires inside Run's message loop.
        WhenShown(Function(f) TypeOf f Is frmMain, Sub(f) WhileOpen(CType(f, frmMain)),
                  Sub() Call New Global.EvvoRa.net.My.MyApplication().Run(New String() {}))
    End Sub

    <Fact>
    Public Sub StartOpensTheMainWindow()
        ' The title is read inside the callback, because the window is gone by the time Run
        ' returns.
        Dim title As String = Nothing
        RunProgram(Sub(frm)
                       title = frm.Text
                       frm.Close()
                   End Sub)
        Assert.Equal("Acrobat Batch Printer", title)
    End Sub

    <Fact>
    Public Sub FileCloseAsksAndEndsTheProgramOnOk()
        Dim asked As List(Of String) = Nothing
        ' Answering polls for the confirmation box from within the running program. Clicking OK
        ' has to end it, or RunProgram never returns.
        RunProgram(Sub(frm) asked = Answering("OK", Sub() frm.CloseToolStripMenuItem.PerformClick()))
        Assert.Equal({"Exit and stop all work?"}, asked)
    End Sub

    <Fact>
    Public Sub BrowseAndFileOpenPutThePickedFileInFileToAdd()
        Dim file As String = MakeFile(NewFolder(), "picked.pdf")
        Using frm As New frmMain()
            frm.Show()
            ' The button and the menu item are both tried. The box is emptied before each pick, so
            ' a value left from the earlier pick can't pass the check. The preset FileName is
            ' taken when the dialog is answered with Open.
            For Each pick As Action In New Action() {Sub() frm.btnBrowse.PerformClick(), Sub() frm.OpenToolStripMenuItem.PerformClick()}
                frm.txtFileToAdd.Text = ""
                frm.openFile.FileName = file
                Answering("Open", pick)
                Assert.Equal(file, frm.txtFileToAdd.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AddListsAnExistingFileWithNameAndPathAndSize()
        Dim file As String = MakeFile(NewFolder(), "report.pdf")
        Using frm As New frmMain()
            frm.Show()
            AddToList(frm, file)
            Dim row As ListViewItem = frm.lstFilesToPrint.Items(0)
            ' The columns are name, full path and size. "text of report.pdf" is 18 bytes, so the
            ' size column reads "18".
            Assert.Equal({"report.pdf", file, New FileInfo(file).Length.ToString()}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        End Using
    End Sub

    <Fact>
    Public Sub AddRefusesABlankLineAndAMissingFile()
        Using frm As New frmMain()
            frm.Show()
            ' The blank entry and the missing path each give their own message, in that order, and
            ' neither is listed.
            Dim said As List(Of String) = Answering("OK", Sub() AddToList(frm, "", Path.Combine(NewFolder(), "missing.pdf")))
            Assert.Equal({"Not a valid file! Is the line blank or malformed?", "No such file exists!"}, said)
            Assert.Empty(frm.lstFilesToPrint.Items)
        End Using
    End Sub

    <Fact>
    Public Sub AddFolderListsTheSupportedFilesDirectlyInIt()
        Dim folder As String = NewFolder()
        ' The upper-case ".XLS" is expected to match, while c.txt is expected to be left out.
        Dim pdf As String = MakeFile(folder, "a.pdf"), xls As String = MakeFile(folder, "b.XLS")
        MakeFile(folder, "c.txt")
        ' A supported file in a subfolder is not listed, because only files directly in the picked
        ' folder are taken.
        MakeFile(Directory.CreateDirectory(Path.Combine(folder, "sub")).FullName, "d.doc")
        Using frm As New frmMain()
            frm.Show()
            frm.openFolder.SelectedPath = folder
            Answering("OK", Sub() frm.AddFolderToolStripMenuItem.PerformClick())
            Assert.Equal({pdf, xls}, Listed(frm))
        End Using
    End Sub

    <Fact>
    Public Sub DropTakesFilesOnlyAndListsTheSupportedOnes()
        Dim folder As String = NewFolder()
        Dim files() As String = {MakeFile(folder, "a.rtf"), MakeFile(folder, "b.png"), MakeFile(folder, "c.ppt"), Path.Combine(folder, "gone.doc")}
        Using frm As New frmMain()
            frm.Show()
            ' Text data gets no drop effect, while a file list gets Copy.
            Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "a.rtf"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
            ' OnDragEnter and OnDragDrop are protected, so reflection raises them on the list
            ' without a real drag.
            Dim raise = Sub(name As String, e As DragEventArgs) GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.lstFilesToPrint, {e})
            raise("OnDragEnter", text)
            raise("OnDragEnter", drop)
            Assert.Equal({DragDropEffects.None, DragDropEffects.Copy}, {text.Effect, drop.Effect})
            ' gone.doc was never written and raises the only message. b.png is left out without
            ' one.
            Dim said As List(Of String) = Answering("OK", Sub() raise("OnDragDrop", drop))
            Assert.Equal({"No such file exists!"}, said)
            Assert.Equal({files(0), files(2)}, Listed(frm))
        End Using
    End Sub

    <Fact>
    Public Sub ClearListAsksAndEmptiesTheListOnOkOnly()
        Using frm As New frmMain()
            frm.Show()
            AddToList(frm, MakeFile(NewFolder(), "a.pdf"))
            ' Cancel keeps the single item. Only the later OK empties the list.
            Dim said As List(Of String) = Answering("Cancel", Sub() frm.ClearListToolStripMenuItem.PerformClick())
            Assert.Equal({"Clear file list?"}, said)
            Assert.Single(frm.lstFilesToPrint.Items)
            Answering("OK", Sub() frm.ClearListToolStripMenuItem.PerformClick())
            Assert.Empty(frm.lstFilesToPrint.Items)
        End Using
    End Sub
End Class
