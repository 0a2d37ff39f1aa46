' Stand-in for Microsoft Word, reached by Office automation: this machine has no Word and Mono no COM.
' It holds only what Form1 calls and prints on standard output what Word was asked.
Imports System.IO

Namespace Microsoft.Office.Interop.Word

    <System.Runtime.InteropServices.ProgId("Word.Application")>
    Public Class Application
        Public ReadOnly Property Documents As New Documents
        Public ReadOnly Property AddIns As New AddIns

        Public WriteOnly Property Visible As Boolean
            Set(value As Boolean)
                Console.WriteLine("Word: Visible = " & value)
            End Set
        End Property
    End Class

    Public Class Document
    End Class

    Public Class Documents
        Public Function Open(FileName As String) As Document
            If Not File.Exists(FileName) Then Throw New FileNotFoundException("Word cannot open " & FileName, FileName)
            Console.WriteLine("Word: opened " & FileName)
            Return New Document
        End Function
    End Class

    Public Class AddIns
        Public Sub Add(FileName As String)
            If Not File.Exists(FileName) Then Throw New FileNotFoundException("Word cannot find the add-in " & FileName, FileName)
            Console.WriteLine("Word: add-in added " & FileName)
        End Sub
    End Class

End Namespace
