' Stand-ins for Word, Excel and PowerPoint, which these machines lack, and for the one member that
' reaches them: Mono's Interaction.GetObject cannot bind a file, as there is no COM. Only the members
' that frmMain calls are here; ExcelDataReader reads a workbook's sheets, and the printer, a device,
' is replaced by a line on standard output for each print.
Imports System.IO
Imports ExcelDataReader

Public Module OfficeAutomation
    ''' <summary>
    ''' Found before Interaction.GetObject by frmMain. Returns the open document of the program that
    ''' owns the file's type.
    ''' </summary>
    Public Function GetObject(ByVal PathName As String) As Object
        Select Case Path.GetExtension(PathName).ToLower()
            Case ".doc", ".rtf"
                Return New WordDocument(PathName)
            Case ".xls"
                Return New ExcelWorkbook(PathName)
            Case ".ppt"
                Return New OfficeDocument(PathName)
        End Select
        Throw New Exception("Cannot create ActiveX component.")
    End Function
End Module

''' <summary>
''' A document that prints whole: a PowerPoint presentation, and what a Word document builds on.
''' </summary>
Public Class OfficeDocument
    Private ReadOnly sFileName As String

    Friend Sub New(ByVal FileName As String)
        sFileName = FileName
    End Sub

    Public Sub PrintOut()
        Console.WriteLine("Printed {0}", sFileName)
    End Sub

    Public Sub Close()
    End Sub
End Class

Public Class WordDocument
    Inherits OfficeDocument

    Friend Sub New(ByVal FileName As String)
        MyBase.New(FileName)
    End Sub

    Public ReadOnly Property Parent As New WordApplication()

    Public Sub Activate()
    End Sub
End Class

Public Class WordApplication
    ''' <summary>
    ''' The prints still running: PrintOut here is done when it returns.
    ''' </summary>
    Public ReadOnly Property BackgroundPrintingStatus As Integer
        Get
            Return 0
        End Get
    End Property
End Class

Public Class ExcelWorkbook
    ''' <summary>
    ''' Numbered from 1, as Excel numbers them.
    ''' </summary>
    Public ReadOnly Property Worksheets As New Collection()

    Friend Sub New(ByVal FileName As String)
        Using stream As FileStream = File.Open(FileName, FileMode.Open, FileAccess.Read)
            Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                Do
                    Worksheets.Add(New ExcelWorksheet(FileName, reader.Name))
                Loop While reader.NextResult()
            End Using
        End Using
    End Sub

    Public Sub Close()
    End Sub
End Class

Public Class ExcelWorksheet
    Private ReadOnly sFileName, sName As String

    Friend Sub New(ByVal FileName As String, ByVal Name As String)
        sFileName = FileName
        sName = Name
    End Sub

    Public Sub PrintOut()
        Console.WriteLine("Printed {0} sheet {1}", sFileName, sName)
    End Sub
End Class
