' Starts Word or Excel on demand, optionally opens a document or workbook picked through a file
' dialog, and optionally registers an add-in whose path is read from an XML configuration file.
' The combo box text picks a configuration element in XML_Param, and office2010_name redirects
' that path into a "2016" subfolder, returning it only when the file exists there. An empty path
' from either function means no add-in is added. After each launch the form drops its reference to
' the application and forces garbage collection, leaving the visible Office instance running on
' its own.
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Excel
Imports System.Xml
Imports System.IO
Public Class Form1
    Private WithEvents objWord As Microsoft.Office.Interop.Word.Application
    Private WithEvents docWord As Microsoft.Office.Interop.Word.Document
    Private WithEvents objExcel As Microsoft.Office.Interop.Excel.Application
    Private WithEvents docExcel As Microsoft.Office.Interop.Excel.Workbook
    Private excels As List(Of Integer)

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="GetWindowThreadProcessId", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Private Shared Function GetWindowThreadProcessId(hwnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' CreateObject binds late to the registered ProgID, while the Excel button constructs the
        ' interop class directly.
        objWord = CreateObject("Word.Application")
        objWord.Visible = True
        If TextBox1.Text <> "" Then
            objWord.Documents.Open(TextBox1.Text)
        End If
        If ComboBox1.Text <> "" Then
            ' An unknown selection or a missing redirected file yields "", which skips AddIns.Add.
            Dim str As String = XML_Param(ComboBox1.Text)
            If str <> "" Then
                objWord.AddIns.Add(str)
            End If
        End If

        ' Clearing the field and collecting twice, waiting for finalizers each time, lets the
        ' runtime callable wrappers release their COM references while Word stays open because it
        ' is visible.
        objWord = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Public Function XML_Param(Type As String) As String
        Dim x As New XmlDocument()
        ' With no resolver, loading does not fetch external resources referenced by the file.
        x.XmlResolver = Nothing
        x.Load("h:\tssettings\edoka\Office_2010.xml")
        ' UCase makes the match case-insensitive, so "word_2" reads /Configuration/Word_2; a
        ' missing element makes SelectSingleNode return Nothing and InnerText throw.
        Select Case UCase(Type)
            Case "WORD_1"
                Return office2010_name(x.SelectSingleNode("/Configuration/Word_1").InnerText)
            Case "WORD_2"
                Return office2010_name(x.SelectSingleNode("/Configuration/Word_2").InnerText)
            Case "WORD_3"
                Return office2010_name(x.SelectSingleNode("/Configuration/Word_3").InnerText)
            Case "WORD_4"
                Return office2010_name(x.SelectSingleNode("/Configuration/Word_4").InnerText)
            Case "EXCEL_1"
                Return office2010_name(x.SelectSingleNode("/Configuration/Excel_1").InnerText)
            Case "EXCEL_2"
                Return office2010_name(x.SelectSingleNode("/Configuration/Excel_2").InnerText)
            Case "EXCEL_3"
                Return office2010_name(x.SelectSingleNode("/Configuration/Excel_3").InnerText)
            Case "EXCEL_4"
                Return office2010_name(x.SelectSingleNode("/Configuration/Excel_4").InnerText)
            Case "TKBMAKROLIB"
                ' This entry is returned as stored, without the 2016 redirection.
                Return x.SelectSingleNode("/Configuration/QUAVARELMakroLib").InnerText
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Inserts a "2016" folder before the file name, e.g. C:\a\tool.dotm becomes
    ''' C:\a\2016\tool.dotm, and returns it only if that file exists, otherwise "".
    ''' </summary>
    Function office2010_name(fn As String) As String
        Dim sExt As String
        sExt = IO.Path.GetExtension(fn)

        Dim sPath As String
        Dim sName As String

        sPath = IO.Path.GetDirectoryName(fn) + "\2016\"
        sName = IO.Path.GetFileNameWithoutExtension(fn)

        sPath = sPath & sName & sExt
        If System.IO.File.Exists(sPath) = True Then
            Return sPath
        End If

        Return ""

    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'Datei Wählen
        If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            TextBox2.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        objExcel = New Microsoft.Office.Interop.Excel.Application()
        objExcel.Visible = True
        If TextBox2.Text <> "" Then
            objExcel.Workbooks.Open(TextBox2.Text)
        End If

        If ComboBox2.Text <> "" Then
            ' Addin öffnen
            Dim s As String = XML_Param(ComboBox2.Text)
            If s <> "" Then
                objExcel.AddIns.Add(s)
            End If

            ' Fenster öffnen
            objExcel.AddIns(ComboBox2.Text.Replace("excel", "edoka")).Installed = False
            objExcel.AddIns(ComboBox2.Text.Replace("excel", "edoka")).Installed = True

        End If

        objExcel = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
