Imports System.IO
Imports System.Reflection

' Each test drives Form1 through its own buttons; a Timer answers the modal dialogs that a click
' opens, as they run their own message loop. One class, so the tests never run side by side.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a new instance of this class, so each test has its own random temp folder and
    ''' its own Form1.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Form As New SrtColor.Form1

    ' Subclass of the program's own start, to reach its OnCreateMainForm.
    Private Class Starter
        Inherits SrtColor.My.MyApplication
        ''' <summary>
        ''' OnCreateMainForm sets MainForm to the form the program starts with, which the test then
        ''' takes over.
        ''' </summary>
        Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Showing the form creates its window, so button clicks and the dialogs they open act on a
        ' live form.
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        ' The delete is recursive, so it also removes the files the tests wrote, such as movie.srt
        ' and movie(srtcolor).srt.
        Directory.Delete(Folder, True)
    End Sub

    ' Runs click; each dialog it opens is handed to prepare, then its AcceptButton is clicked.
    ' Returns the texts of the message boxes shown.
    Private Shared Function Answer(click As Action, Optional prepare As Action(Of Form) = Nothing) As List(Of String)
        Dim said As New List(Of String)
        ' While click blocks, each modal dialog pumps messages, so this timer still ticks every
        ' 100 ms on the UI thread and can answer it.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Between dialogs no modal form is visible, so the tick does nothing.
                Dim dialog = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Exit Sub
                ' A form with a private msgbox_text field counts as a message box: its text is
                ' recorded and prepare is not called.
                Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                If text IsNot Nothing Then
                    said.Add(text.GetValue(dialog))
                ElseIf prepare IsNot Nothing Then
                    prepare(dialog)
                End If
                ' If a dialog has no AcceptButton, prepare must close it, as the colour test does
                ' with OK; otherwise the next tick calls prepare again.
                If dialog.AcceptButton IsNot Nothing Then dialog.AcceptButton.PerformClick()
            End Sub
        timer.Start()
        click()
        ' click returns only after every dialog it opened has closed, so the list is complete
        ' here.
        timer.Dispose()
        Return said
    End Function

    Private Shared Sub ClickOn(control As Control)
        ' Reflection reaches the protected OnClick, because a Label has no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    Private Sub ChooseFile(file As String)
        ' Mono's dialog starts in the folder it last showed, which an earlier test may have deleted.
        Form.OpenFileDialog1.InitialDirectory = Folder
        ' The first ComboBox with empty text takes the path, and the AcceptButton then opens it.
        Answer(AddressOf Form.btnSelSrt.PerformClick, Sub(dialog) dialog.Controls.OfType(Of ComboBox).First(Function(box) box.Text = "").Text = file)
    End Sub

    Private Sub OpenFile(lines As String())
        Dim file = Path.Combine(Folder, "movie.srt")
        IO.File.WriteAllLines(file, lines)
        ChooseFile(file)
        ' Opening must show exactly one message box, reading "Done".
        Assert.Equal({"Done"}, Answer(AddressOf Form.btnOpenSrt.PerformClick))
    End Sub

    Private Function Save(lines As String()) As String()
        OpenFile(lines)
        Assert.Equal({"Done"}, Answer(AddressOf Form.btnSave.PerformClick))
        ' The saved copy sits beside the input, with "(srtcolor)" added before the extension.
        Return IO.File.ReadAllLines(Path.Combine(Folder, "movie(srtcolor).srt"))
    End Function

    ''' <summary>
    ''' The two blank lines between blocks come out as one in Save's output, and a blank line
    ''' follows the last block.
    ''' </summary>
    Private ReadOnly TwoBlocks As String() = {"1", "00:00:01,000 --> 00:00:02,000", "Hello", "there", "", "", "2", "00:00:03,000 --> 00:00:04,000", "Bye"}

    <Fact>
    Sub StartShowsForm1WithItsDefaults()
        Using main = New Starter().CreateMainForm()
            main.Show()
            Dim started = Assert.IsType(Of SrtColor.Form1)(main)
            Assert.Equal("SrtColor", started.Text)
            Assert.Equal("None", started.eEncode.Text)
            Assert.Equal("None", started.ESize.Text)
            ' The size list is "None" followed by 10 to 30, since Range(10, 21) yields 21 numbers.
            Assert.Equal(New Object() {"None"}.Concat(Enumerable.Range(10, 21).Cast(Of Object)), started.ESize.Items.Cast(Of Object))
            Assert.Equal(Color.Yellow, started.lblColor.BackColor)
            Assert.False(started.btnSave.Enabled)
        End Using
    End Sub

    <Fact>
    Sub ChooseFilePutsItsPathInTheBoxAndDisablesSave()
        ' Opening first enables Save, so the test can see that choosing another file disables it.
        OpenFile({"1"})
        Dim other = Path.Combine(Folder, "other.srt")
        IO.File.WriteAllText(other, "")
        ChooseFile(other)
        Assert.Equal("Srt files (*.srt)|*.srt", Form.OpenFileDialog1.Filter)
        Assert.Equal(other, Form.EStrFile.Text)
        Assert.False(Form.btnSave.Enabled)
    End Sub

    <Fact>
    Sub OpenListsTheLinesInTheChosenEncodingAndMissingFileLeavesThem()
        Dim file = Path.Combine(Folder, "latin.srt")
        ' The é is written as one Latin-1 byte, and the tab is dropped from the listed line.
        IO.File.WriteAllText(file, "1" & vbLf & "caf" & ChrW(233) & vbTab & "!" & vbLf, Text.Encoding.GetEncoding("ISO-8859-1"))
        Form.EStrFile.Text = file
        Form.eEncode.Text = "ISO-8859-1"
        Assert.Equal({"Done"}, Answer(AddressOf Form.btnOpenSrt.PerformClick))
        Assert.Equal({"1", "caf" & ChrW(233) & "!"}, Form.lstSRT.Items.Cast(Of String))
        Assert.True(Form.btnSave.Enabled)

        ' A missing file shows "File not found" and keeps the list and the Save button as they
        ' were.
        Form.EStrFile.Text = Path.Combine(Folder, "missing.srt")
        Assert.Equal({"File not found"}, Answer(AddressOf Form.btnOpenSrt.PerformClick))
        Assert.Equal(2, Form.lstSRT.Items.Count)
        Assert.True(Form.btnSave.Enabled)
    End Sub

    <Fact>
    Sub SaveWrapsEachBlockInAFontTag()
        ' The default yellow goes into the tag as hex FFFF00, with no "#".
        Assert.Equal({"1", "00:00:01,000 --> 00:00:02,000", "<font color =""FFFF00"">Hello", "there</font>", "",
                      "2", "00:00:03,000 --> 00:00:04,000", "<font color =""FFFF00"">Bye</font>", ""}, Save(TwoBlocks))
    End Sub

    <Fact>
    Sub ChosenColourAndSizeGoIntoTheFontTag()
        ' Mono's colour dialog: swatch 56 of its colour panel is Red, and its "OK" button accepts.
        Answer(Sub() ClickOn(Form.lblColor),
               Sub(dialog)
                   ClickOn(dialog.Controls.Cast(Of Control).First(Function(c) c.GetType().Name = "BaseColorControl").Controls(56))
                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
               End Sub)
        ' Only ARGB values are compared, because Color equality also compares the colour's name.
        Assert.Equal(Color.Red.ToArgb, Form.lblColor.BackColor.ToArgb)
        Form.ESize.Text = "20"
        ' Index 2 is the first text line of block 1; size comes before colour in the tag.
        Assert.Equal("<font size=""20px"" color =""FF0000"">Hello", Save(TwoBlocks)(2))
    End Sub

    <Fact>
    Sub DonationAddressDecodesThreeDigitCodesThenTheKey()
        Assert.Equal("09", Form.DCriptAsc("065113117"))
        Assert.Equal("", Form.DCript(""))
        ' A five-digit input, which is not a multiple of three, throws instead of being decoded.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() Form.ASCString("06506"))
    End Sub

End Class
