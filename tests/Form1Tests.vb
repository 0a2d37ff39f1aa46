Imports System.IO
Imports Office_Tester

' Drives Form1 through its buttons as the program does; the Office stand-in in stubs/ prints what Office was asked.
Public Class Form1Tests

    ''' <summary>
    ''' Captures everything written to standard output while act drives a shown Form1, and returns
    ''' it as an array of nonblank lines. The Office classes in stubs write one line per request, so
    ''' the array lists in order what Office was asked.
    ''' </summary>
    Private Shared Function Run(act As Action(Of Form1)) As String()
        Dim out As New StringWriter()
        Dim saved As TextWriter = Console.Out
        ' Output is redirected before Form1 is constructed, so lines written during construction
        ' or Show are captured too.
        Console.SetOut(out)
        Try
            Using form As New Form1()
                form.Show()
                act(form)
            End Using
        Finally
            ' The restore sits in Finally so that a failing act cannot leave later tests writing
            ' into this StringWriter.
            Console.SetOut(saved)
        End Try
        ' RemoveEmptyEntries drops the empty piece after the final newline. Three WriteLine calls
        ' therefore give exactly three elements.
        Return out.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' Once the dialog is up, types the path into its file name box and presses Open.
    Private Shared Sub PickInDialog(path As String)
        ' The Tick handler runs only while a message loop is pumping, such as the dialog's, once
        ' the following button click opens it. PickInDialog must therefore be called before that
        ' click, and the 200 ms interval gives the dialog time to appear.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Stopping first makes the timer single-shot, so it handles
                                   ' only one dialog instead of firing every 200 ms.
                                   timer.Stop()
                                   ' The most recently opened form is taken as the dialog, and its
                                   ' active control as the file name box.
                                   Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   dialog.ActiveControl.Text = path
                                   CType(dialog.AcceptButton, Button).PerformClick()
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub StartOpensForm1AsTheMainForm()
        Dim shown As Form = Nothing
        ' MyApplication.Run blocks inside its own message loop, so the check has to happen from a
        ' tick. Closing the first open form ends Run.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   shown = Application.OpenForms(0)
                                   shown.Close()
                               End Sub
        timer.Start()
        ' Run returns once the main form closes.
        Call New Global.Office_Tester.My.MyApplication().Run({})
        Assert.IsType(Of Form1)(shown)
    End Sub

    <Fact>
    Public Sub StartWordOpensTheFileInTheFirstBoxOnly()
        ' GetTempFileName creates a real file, which Documents.Open in stubs requires to exist.
        Dim doc As String = Path.GetTempFileName()
        Dim asked As String() = Run(Sub(form)
                                        form.TextBox1.Text = doc
                                        form.Button1.PerformClick()
                                        form.TextBox1.Text = ""
                                        form.Button1.PerformClick()
                                    End Sub)
        ' Both clicks set Visible, but only the click with a nonempty TextBox1 opens a document.
        Assert.Equal({"Word: Visible = True", "Word: opened " & doc, "Word: Visible = True"}, asked)
    End Sub

    <Fact>
    Public Sub StartExcelOpensTheFileInTheSecondBoxOnly()
        Dim book As String = Path.GetTempFileName()
        Dim asked As String() = Run(Sub(form)
                                        form.TextBox2.Text = book
                                        form.Button2.PerformClick()
                                        form.TextBox2.Text = ""
                                        form.Button2.PerformClick()
                                    End Sub)
        Assert.Equal({"Excel: Visible = True", "Excel: opened " & book, "Excel: Visible = True"}, asked)
    End Sub

    <Fact>
    Public Sub DateiPutsThePickedFileIntoItsBox()
        Dim doc As String = Path.GetTempFileName()
        Dim book As String = Path.GetTempFileName()
        Run(Sub(form)
                ' Each PickInDialog call arms its timer before the click that opens a dialog.
                PickInDialog(doc)
                form.Button3.PerformClick()
                PickInDialog(book)
                form.Button4.PerformClick()
                Assert.Equal(doc, form.TextBox1.Text)
                Assert.Equal(book, form.TextBox2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub StartWordLoadsThePickedAddinsCopyWhereItExists()
        Dim asked As String() = Run(Sub(form)
                                        form.ComboBox1.Text = "WORD_1"
                                        form.Button1.PerformClick()
                                        ' Word_4 has no 2016 copy.
                                        form.ComboBox1.Text = "WORD_4"
                                        form.Button1.PerformClick()
                                    End Sub)
        Assert.Equal({"Word: Visible = True", "Word: add-in added ./h:/tssettings/edoka\2016\Word_1.dotm", "Word: Visible = True"}, asked)
    End Sub

    <Fact>
    Public Sub StartExcelAddsTheCopyAndReloadsItsEdokaAddin()
        Dim asked As String() = Run(Sub(form)
                                        form.ComboBox2.Text = "excel_2"
                                        form.Button2.PerformClick()
                                    End Sub)
        ' The expected order is: the copy is added, then the add-in found by name is set Installed
        ' False and then True.
        Assert.Equal({"Excel: Visible = True", "Excel: add-in added ./h:/tssettings/edoka\2016\edoka_2.xlam",
                      "Excel: add-in edoka_2 Installed = False", "Excel: add-in edoka_2 Installed = True"}, asked)
    End Sub

    <Fact>
    Public Sub XmlParamMatchesKeysInAnyCaseAndGivesTkbMakroLibUnchanged()
        Using form As New Form1()
            Assert.Equal("./h:/tssettings/edoka\2016\Word_1.dotm", form.XML_Param("word_1"))
            ' An unknown key is expected to give an empty string rather than throw.
            Assert.Equal("", form.XML_Param("WORD_9"))
            Assert.Equal("./h:/tssettings/edoka/QUAVARELMakroLib.dotm", form.XML_Param("TKBMAKROLIB"))
        End Using
    End Sub

End Class
