' Stand-ins for Adobe Acrobat's automation objects AcroExch.App, AcroExch.PDDoc and AcroExch.AVDoc,
' which these machines lack. CreateObject finds them by their ProgId. Only the members that frmMain
' calls are here; PdfPig reads the file, and the printer, a device, is replaced by a line on standard
' output for each print.
Imports System.Runtime.InteropServices
Imports UglyToad.PdfPig

<ProgId("AcroExch.App")>
Public Class AcroExchApp
End Class

<ProgId("AcroExch.PDDoc")>
Public Class AcroExchPDDoc
    Private oDocument As PdfDocument
    Private sFileName As String

    ''' <summary>
    ''' True when the file opens as a PDF.
    ''' </summary>
    Public Function Open(ByVal FileName As String) As Boolean
        Try
            oDocument = PdfDocument.Open(FileName)
        Catch ex As Exception
            Return False
        End Try
        sFileName = FileName
        Return True
    End Function

    ''' <summary>
    ''' -1 when no file is open.
    ''' </summary>
    Public Function GetNumPages() As Integer
        If oDocument Is Nothing Then
            Return -1
        End If
        Return oDocument.NumberOfPages
    End Function

    Public Function OpenAVDoc(ByVal Title As String) As Object
        If oDocument Is Nothing Then
            Return Nothing
        End If
        Return New AcroExchAVDoc With {.FileName = sFileName}
    End Function

    Public Function Close() As Boolean
        If oDocument IsNot Nothing Then
            oDocument.Dispose()
            oDocument = Nothing
        End If
        Return True
    End Function
End Class

<ProgId("AcroExch.AVDoc")>
Public Class AcroExchAVDoc
    Friend FileName As String

    ''' <summary>
    ''' Pages are numbered from 0.
    ''' </summary>
    Public Function PrintPages(ByVal FirstPage As Integer, ByVal LastPage As Integer, ByVal PSLevel As Integer, ByVal BinaryOk As Boolean, ByVal ShrinkToFit As Boolean) As Boolean
        Console.WriteLine("Printed {0} pages {1}-{2}", FileName, FirstPage, LastPage)
        Return True
    End Function

    Public Function Close(ByVal NoSave As Boolean) As Boolean
        Return True
    End Function
End Class
