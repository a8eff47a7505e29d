Imports System.Reflection

''' <summary>
''' What the tests share: files in a new folder, the program's list, what the printer stand-ins
''' write, and the forms and modal dialogs that a user would answer.
''' </summary>
Friend Module Helpers

    Friend Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Friend Function MakeFile(ByVal Folder As String, ByVal Name As String) As String
        Dim file As String = Path.Combine(Folder, Name)
        IO.File.WriteAllText(file, "text of " & Name)
        Return file
    End Function

    Friend Sub AddToList(ByVal frm As frmMain, ByVal ParamArray Files() As String)
        For Each file As String In Files
            frm.txtFileToAdd.Text = file
            frm.btnAdd.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' The path column of the list, in the list's order.
    ''' </summary>
    Friend Function Listed(ByVal frm As frmMain) As List(Of String)
        Listed = New List(Of String)
        For Each lvi As ListViewItem In frm.lstFilesToPrint.Items
            Listed.Add(lvi.SubItems(1).Text)
        Next
    End Function

    ''' <summary>
    ''' Runs Act and returns the lines that it wrote to standard output.
    ''' </summary>
    Friend Function Printing(ByVal Act As Action) As String()
        Dim before As TextWriter = Console.Out
        Dim written As New StringWriter()
        Console.SetOut(written)
        Try
            Act()
        Finally
            Console.SetOut(before)
        End Try
        Return written.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Runs Act; each form that Which picks is handed once to Answer when it shows. Answer runs
    ''' outside the timer's Tick, so that the timer also sees a dialog that it opens.
    ''' </summary>
    Friend Sub WhenShown(ByVal Which As Func(Of Form, Boolean), ByVal Answer As Action(Of Form), ByVal Act As Action)
        Dim answered As New List(Of Form)
        Using poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub()
                                      For Each f As Form In Application.OpenForms
                                          If Which(f) AndAlso f.Visible AndAlso Not answered.Contains(f) Then
                                              answered.Add(f)
                                              f.BeginInvoke(Answer, f)
                                              Exit For
                                          End If
                                      Next
                                  End Sub
            poll.Start()
            Act()
        End Using
    End Sub

    ''' <summary>
    ''' Runs Act, clicking the button captioned Button in each modal dialog that it opens, and
    ''' returns what they said. Mono draws a message box's text and keeps it in a private field.
    ''' </summary>
    Friend Function Answering(ByVal Button As String, ByVal Act As Action) As List(Of String)
        Dim said As New List(Of String)
        WhenShown(Function(f) f.Modal, Sub(dialog)
                      Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                      said.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
                      Click(dialog, Button)
                  End Sub, Act)
        Return said
    End Function

    Friend Sub Click(ByVal Dialog As Form, ByVal Caption As String)
        For Each b As Button In Dialog.Controls.OfType(Of Button)()
            If b.Text = Caption Then
                b.PerformClick()
                Exit Sub
            End If
        Next
    End Sub
End Module
