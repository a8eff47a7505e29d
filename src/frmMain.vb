Public Class frmMain

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        'Open showDialog box
        Dim ret As DialogResult = openFile.ShowDialog()
        If ret = DialogResult.OK Then
            txtFileToAdd.Text = openFile.FileName
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim lsi As ListViewItem
        ' Three elements, 0 to 2, one for each list column: name, path and size.
        Dim sa(2) As String
        Dim fi As System.IO.FileInfo

        'Check that the path is valid
        Try
            ' FileInfo throws on a blank path or invalid path characters, which is why a blank
            ' text box ends here.
            fi = New System.IO.FileInfo(txtFileToAdd.Text)
        Catch ex As Exception
            MsgBox("Not a valid file! Is the line blank or malformed?")
            Exit Sub
        End Try

        ' Exists is also False when the path names a folder.
        If fi.Exists = False Then
            'If the file does NOT exist,
            'Show a message box and exit.
            MsgBox("No such file exists!")
            Exit Sub
        End If

        'Grab the filename from path
        sa(0) = System.IO.Path.GetFileName(txtFileToAdd.Text)

        'The path to the file
        sa(1) = txtFileToAdd.Text

        'the size of the file
        sa(2) = fi.Length.ToString()

        'Load them to a listview item
        lsi = New ListViewItem(sa)

        'And finally, add the item to the list
        lstFilesToPrint.Items.Add(lsi)
    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        Dim lvi As ListViewItem
        Dim all As ArrayList
        Dim sa() As String

        Me.Cursor = Cursors.WaitCursor

        'Setup an arraylist to hold the filenames
        all = New ArrayList

        'For each (interesting...for each item in a listview...go figure!) filename...
        For Each lvi In lstFilesToPrint.Items
            'Add it to the arraylist we just created above.
            all.Add(lvi.SubItems(1).Text)
            ' SubItems(1) is the full path column filled from sa(1); SubItems(0) holds only the
            ' bare file name. Debug.Print runs only in debug builds.
            Debug.Print(lvi.SubItems(1).Text)
        Next

        'Cast the arraylist 
        sa = CType(all.ToArray(Type.GetType("System.String")), String())

        DoPrintList(sa)
        ' The list is emptied once every file has been attempted; a PDF that failed is removed
        ' too, and its failure is only in the log.
        lstFilesToPrint.Items.Clear()

        Me.Cursor = Cursors.Default
    End Sub

    'Begin Print
    '*************************************************
    'GetExtension()
    '*************************************************
    Private Function GetExtension(ByVal FileName As String)
        Dim fi As System.IO.FileInfo = New System.IO.FileInfo(FileName)

        ' Lowercased so that the Select Case in DoPrintList matches any casing; "Report.PDF" gives
        ' ".pdf".
        Return fi.Extension().ToLower
    End Function

    Public Sub DoPrintList(ByVal arrFiles() As String)
        Dim sFile As String
        Dim oAcroApp, oAcroPDDoc, oAcroAVDoc As Object
        Dim iPages As Integer

        'Loop through the list of files
        For Each sFile In arrFiles
            'Check the extension
            'Other office docs such as rtf and ppt are handled too
            Select Case GetExtension(sFile)

                Case ".pdf"
                    'An acrobat file

                    Try
                        oAcroApp = CreateObject("AcroExch.App")
                        oAcroPDDoc = CreateObject("AcroExch.PDDoc")
                        oAcroAVDoc = CreateObject("AcroExch.AVDoc")

                        'Open the file
                        oAcroPDDoc.Open(sFile)

                        'get the number of pages in the file
                        iPages = oAcroPDDoc.GetNumPages()

                        oAcroAVDoc = oAcroPDDoc.OpenAVDoc(sFile)

                        ' Acrobat numbers pages from zero, so the last page is iPages - 1; a
                        ' 5-page file prints pages 0 to 4.
                        oAcroAVDoc.PrintPages(0, iPages - 1, 2, True, False)

                        oAcroAVDoc.Close(True)
                        oAcroPDDoc.Close()

                        clsLogData.AddRunRecord(sFile, "sent", iPages)
                    Catch Exp As Exception
                        MsgBox("Print job failed: " & Exp.ToString())
                        clsLogData.AddRunRecord(sFile, "failed")
                    End Try

                ' Every extension other than .pdf comes here, including types added through Add,
                ' which does not check the extension. PrintOfficeDoc prints only .doc, .rtf, .xls
                ' and .ppt; a file that no program opens fails as a PDF does.
                Case Else
                    'Assume it's an office doc
                    Try
                        PrintOfficeDoc(sFile)
                    Catch Exp As Exception
                        MsgBox("Print job failed: " & Exp.ToString())
                        clsLogData.AddRunRecord(sFile, "failed")
                    End Try

            End Select
        Next

    End Sub

    Private Sub PrintOfficeDoc(ByVal FileName As String)
        Dim OfficeDoc As Object
        Dim sStatus As String = "sent"

        ' Get the document object for the file
        OfficeDoc = GetObject(FileName)

        Dim fi As New System.IO.FileInfo(FileName)

        If fi.Extension().ToLower = ".doc" Then

            ' Activate Microsoft Word
            OfficeDoc.Activate()

            ' Print the Microsoft Word report
            OfficeDoc.PrintOut()

            ' OfficeDoc is the document returned by GetObject, so Parent is the Word application
            ' that reports background printing. The document is closed only once this reaches 0,
            ' and DoEvents keeps the form responsive while waiting.
            While OfficeDoc.Parent.BackgroundPrintingStatus <> 0 'If OfficeDoc.PrintOut is called with WD_BACKGROUND_PRINTING_ENABLED
                'Loop until background printing complete
                System.Windows.Forms.Application.DoEvents()
            End While

            ' Close the Microsoft Word document
            OfficeDoc.Close()
        ElseIf fi.Extension().ToLower = ".rtf" Then
            'Handle .rtf files(Rich text files)
            ' Activate Microsoft Word
            OfficeDoc.Activate()

            ' Print the Microsoft Word report
            OfficeDoc.PrintOut()

            While OfficeDoc.Parent.BackgroundPrintingStatus <> 0 'If OfficeDoc.PrintOut is called with WD_BACKGROUND_PRINTING_ENABLED
                'Loop until background printing complete
                System.Windows.Forms.Application.DoEvents()
            End While

            ' Close the Rich text files instance(.rtf)
            OfficeDoc.Close()
        ElseIf fi.Extension().ToLower = ".xls" Then
            'Handle .xls files
            Dim iCount, i As Integer

            'get the number of worksheets in the file
            iCount = OfficeDoc.Worksheets.Count

            'Print all worksheets
            For i = 1 To iCount
                ' Excel's Worksheets collection starts at 1, hence 1 To iCount rather than 0 To
                ' iCount - 1.
                OfficeDoc.Worksheets(i).PrintOut()
            Next i

            ' Close the Microsoft Excel workbook
            OfficeDoc.Close()
        ElseIf fi.Extension().ToLower = ".ppt" Then
            'Handle .ppt files(Powerpoint)
            OfficeDoc.PrintOut()
            OfficeDoc.Close()
        Else
            'could add other types of office docs here...
            ' Nothing was printed: close the document that GetObject opened and log a failure.
            OfficeDoc.Close()
            sStatus = "failed"
        End If


        ' Office files are logged without a page count, whichever branch ran above.
        clsLogData.AddRunRecord(FileName, sStatus)

    End Sub

    'ListView drag and drop
    Private Sub lstFilesToPrint_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFilesToPrint.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops get the Copy effect, so DragDrop fires just for them.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lstFilesToPrint_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFilesToPrint.DragDrop
        Me.Cursor = Cursors.WaitCursor

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim sFiles() As String

            sFiles = CType(e.Data.GetData(DataFormats.FileDrop), String())

            'Can be none dropped, one dropped or many
            ' but we'll just use this code to handle anyway
            For Each s As String In sFiles
                ' The FileDrop data can include folder paths; FileInfo.Exists is False for a
                ' folder, so a dropped folder shows "No such file exists!" and is not added.
                AddDroppedFile(s)
            Next

        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AddDroppedFile(ByVal FileName As String)
        'Used by drag and drop so that drop code is not repeated
        Dim fi As New System.IO.FileInfo(FileName)
        Dim lsi As ListViewItem
        Dim sa(2) As String

        If fi.Exists = False Then
            'If the file does NOT exist,
            'Show a message box and exit.
            MsgBox("No such file exists!")
            Exit Sub
        End If

        'Check the correct filetype - only accept Acrobat, Word, Excel, Rich Text and Powerpoint filetypes
        If fi.Extension().ToLower <> ".pdf" And fi.Extension().ToLower <> ".doc" And fi.Extension().ToLower <> ".xls" And fi.Extension().ToLower <> ".rtf" And fi.Extension().ToLower <> ".ppt" Then
            ' Other types are skipped silently, so Add Folder lists only the supported files
            ' without a message for each of the rest.
            Exit Sub
        End If

        'Grab the filename from path
        sa(0) = System.IO.Path.GetFileName(FileName)

        'The path to the file
        sa(1) = FileName

        'the size of the file
        sa(2) = fi.Length.ToString()

        'Load them to a listview item
        lsi = New ListViewItem(sa)

        'And finally, add the item to the list
        lstFilesToPrint.Items.Add(lsi)

    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim ret As DialogResult = openFile.ShowDialog()
        If ret = DialogResult.OK Then
            txtFileToAdd.Text = openFile.FileName
        End If
    End Sub

    Private Sub ClearListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearListToolStripMenuItem.Click
        Dim ret As DialogResult = MessageBox.Show("Clear file list?", "File List", MessageBoxButtons.OKCancel)
        If ret <> DialogResult.OK Then
            Exit Sub
        End If
        lstFilesToPrint.Items.Clear()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Dim ret As DialogResult = MessageBox.Show("Exit and stop all work?", "Batch Printer", MessageBoxButtons.OKCancel)
        If ret <> DialogResult.OK Then
            Exit Sub
        End If
        Application.Exit()
    End Sub

    Private Sub AddFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFolderToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor

        Dim ret As Windows.Forms.DialogResult
        Dim dirInfo As System.IO.DirectoryInfo
        Dim sFolderName As String
        Dim flInfo As System.IO.FileInfo

        'Show showDialog box
        ret = openFolder.ShowDialog()

        'Test return value
        If ret <> DialogResult.OK Then
            'Just exit for everything else, including Cancel
            Me.Cursor = Cursors.Default
            ' The wait cursor set at the top has to be reset on this early exit as well.
            Exit Sub
        End If

        'Get the folder name
        sFolderName = openFolder.SelectedPath

        ' GetFiles returns only the files directly in the chosen folder; subfolders are not
        ' searched.
        dirInfo = New System.IO.DirectoryInfo(sFolderName)

        'Loop through all files in the folder
        For Each flInfo In dirInfo.GetFiles
            'Add the file - this call checks for correct filetypes
            AddDroppedFile(flInfo.FullName)
        Next

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub LogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogToolStripMenuItem.Click
        frmLogViewer.ShowDialog()
    End Sub
End Class
