' Stand-in for Microsoft Excel, reached by Office automation: this machine has no Excel and Mono no COM.
' It holds only what Form1 calls and prints on standard output what Excel was asked.
Imports System.IO

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public ReadOnly Property AddIns As New AddIns

        Public WriteOnly Property Visible As Boolean
            Set(value As Boolean)
                Console.WriteLine("Excel: Visible = " & value)
            End Set
        End Property
    End Class

    Public Class Workbook
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            If Not File.Exists(Filename) Then Throw New FileNotFoundException("Excel cannot open " & Filename, Filename)
            Console.WriteLine("Excel: opened " & Filename)
            Return New Workbook
        End Function
    End Class

    Public Class AddIns
        Private ReadOnly added As New List(Of AddIn)

        Public Function Add(Filename As String) As AddIn
            If Not File.Exists(Filename) Then Throw New FileNotFoundException("Excel cannot find the add-in " & Filename, Filename)
            ' Excel names an add-in by its file name without extension.
            Dim addIn As New AddIn With {.Name = Path.GetFileNameWithoutExtension(Filename)}
            added.Add(addIn)
            Console.WriteLine("Excel: add-in added " & Filename)
            Return addIn
        End Function

        Default Public ReadOnly Property Item(Index As Object) As AddIn
            Get
                Dim found As AddIn = added.Find(Function(a) String.Equals(a.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then Throw New ArgumentException("Excel holds no add-in named " & CStr(Index))
                Return found
            End Get
        End Property
    End Class

    Public Class AddIn
        Friend Name As String

        Public WriteOnly Property Installed As Boolean
            Set(value As Boolean)
                Console.WriteLine("Excel: add-in " & Name & " Installed = " & value)
            End Set
        End Property
    End Class

End Namespace
