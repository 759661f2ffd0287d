' A Windows form that reads an SRT subtitle file into a list box and writes a copy in which each
' subtitle's text is wrapped in a font tag with a chosen colour and optional pixel size. The user
' picks a file and then opens it, which fills the list and enables saving. Saving rebuilds the
' subtitle blocks from the list's lines. A further button passes a digit string through ASCString
' and DCript and hands the result to Process.Start.
Imports System.IO
Imports System.Text

Public Class Form1

    Private Sub btnSelSrt_Click(sender As Object, e As EventArgs) Handles btnSelSrt.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Srt files (*.srt)|*.srt"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            EStrFile.Text = OpenFileDialog1.FileName
            ' Saving is disabled until the newly chosen file has been loaded into the list.
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub btnOpenSrt_Click(sender As Object, e As EventArgs) Handles btnOpenSrt.Click
        Dim strFile() As String
        btnOpenSrt.Enabled = False
        If Not File.Exists(EStrFile.Text) Then
            MsgBox("File not found", vbInformation, "")
            btnOpenSrt.Enabled = True
            Exit Sub
        End If
        ' The encoding name comes from the eEncode box. "None" lets ReadAllLines detect or default
        ' the encoding itself.
        If eEncode.Text = "None" Then
            strFile = File.ReadAllLines(EStrFile.Text)
        ElseIf eEncode.Text = "ISO-8859-1" Then
            strFile = File.ReadAllLines(EStrFile.Text, Encoding.GetEncoding("ISO-8859-1"))
        ElseIf eEncode.Text = "UTF8" Then
            strFile = File.ReadAllLines(EStrFile.Text, Encoding.UTF8)
        ElseIf eEncode.Text = "UTF32" Then
            strFile = File.ReadAllLines(EStrFile.Text, Encoding.UTF32)
        ElseIf eEncode.Text = "Unicode" Then
            strFile = File.ReadAllLines(EStrFile.Text, Encoding.Unicode)
        End If
        lstSRT.Items.Clear()
        lstSRT.Focus()
        For X = 0 To strFile.Count - 1
            ' Tab characters are removed from each line before it is stored, so saved lines
            ' contain no tabs.
            lstSRT.Items.Add(Replace(strFile(X), vbTab, "") & "")
        Next
        btnSave.Enabled = True
        btnOpenSrt.Enabled = True
        MsgBox("Done", vbInformation, "")
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        eEncode.Text = "None"
        ' "None" is the first item and the default, so no size attribute is written until a size
        ' from 10 to 30 is picked.
        ESize.Items.Add("None")
        Dim x As Integer
        For x = 10 To 30
            ESize.Items.Add(x)
        Next
        ESize.Text = ESize.Items.Item(0)
    End Sub

    Private Sub lblColor_Click(sender As Object, e As EventArgs) Handles lblColor.Click
        Dim dialog As ColorDialog = New ColorDialog()
        dialog.Color = lblColor.BackColor
        If dialog.ShowDialog() = DialogResult.OK Then
            lblColor.BackColor = dialog.Color
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim OpenSaveDialog As New SaveFileDialog
        Dim OStream As StreamWriter
        Dim X As Integer = 0, Y As Long
        Dim SubLine() As String
        OpenSaveDialog.Filter = "Srt Subtitle|*.srt"
        OpenSaveDialog.Title = "Save an Srt File"
        ' The suggested name inserts a marker before the extension, for example movie.srt becomes
        ' movie(srtcolor).srt.
        OpenSaveDialog.FileName = Replace(OpenFileDialog1.FileName, ".srt", "(srtcolor).srt")
        If OpenSaveDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        OStream = New StreamWriter(OpenSaveDialog.FileName)
        For Y = 0 To lstSRT.Items.Count - 1
            ' Non-blank lines are gathered into SubLine as one block. X counts the lines held so
            ' far, and a blank line ends the block.
            If Trim(lstSRT.Items(Y)) <> "" Then
                ' The array is grown to one slot past the current line before each store.
                ReDim Preserve SubLine(X + 1)
                SubLine(X) = lstSRT.Items(Y)
                ' The third line of a block (index 2, after the number and the timing line) gets
                ' the opening font tag.
                If X = 2 Then
                    Dim SubTemp As String
                    SubTemp = SubLine(X)
                    SubLine(X) = "<font "
                    If LCase(ESize.Text) <> "none" Then _
                            SubLine(X) = SubLine(X) & "size=""" & ESize.Text & "px"" "
                    ' ToArgb gives AARRGGBB. For opaque red, Hex gives FFFF0000, and Mid from
                    ' position 3 keeps FF0000, dropping the alpha byte.
                    SubLine(X) = SubLine(X) & "color =""" & Mid(Hex(lblColor.BackColor.ToArgb), 3, 6) & """>" & SubTemp
                End If
                X += 1
            Else
                If X > 0 Then
                    ' The closing tag goes on the block's last line, so multi-line text shares one
                    ' font tag.
                    SubLine(X - 1) = SubLine(X - 1) & "</font>"
                    For Z As Integer = 0 To X - 1
                        OStream.WriteLine(SubLine(Z))
                    Next
                    OStream.WriteLine("")
                End If
                X = 0
            End If
        Next
        ' Handles a final block that has no trailing blank line after it.
        If X <> 0 Then
            SubLine(X - 1) = SubLine(X - 1) & "</font>"
            For Z As Integer = 0 To X - 1
                OStream.WriteLine(SubLine(Z))
            Next
            OStream.WriteLine("")
        End If
        OStream.Close()
        OStream.Dispose()
        MsgBox("Done", vbInformation, "")
    End Sub

    Private Sub btnDoacao_Click(sender As Object, e As EventArgs) Handles btnDoacao.Click
        System.Diagnostics.Process.Start(DCriptAsc("011115122126121063053052126128125055121104108111107127121123117127057109120117058111122053120121122104121117119125056108127122"))
    End Sub

    ''' <summary>
    ''' The first character minus the first key digit sets a shared offset. Each later character at
    ''' position Ax is shifted down by that offset plus key digit Ax-1. For example, with a first
    ''' code of 60 and key digit 5 the offset is 55, and a later code of 122 with key digit 2
    ''' becomes Chr(65).
    ''' </summary>
    Public Function DCript(XTexto As String) As String
        If XTexto.Trim = "" Then
            DCript = ""
        Else
            Dim Chave As String
            Chave = "72651213525831244656876548942132165476786168762313686388357571417256466983725712475798947654556498456135465798456136132735768134484643443813947694564313213546847643138438434346543668434368743654168789789765432456437879874191324573576894694698675383683687357257273873987926342635263423564164125346253455454553456245125348971236471623476123984123857412634912341238648164197346912735423562352234568354235648279364613956445123549128356412735478523784623846125634612378946"
            Dim XAsc As Integer
            Dim XTexto2 As String = ""

            XAsc = Asc(Mid(XTexto, 1, 1)) - Val(Mid(Chave, 1, 1))
            For Ax = 2 To Len(Trim(XTexto))
                XTexto2 = XTexto2 & Chr(Asc(Mid(XTexto, Ax, 1)) - XAsc - Val(Mid(Chave, Ax - 1, 1)))
            Next
            DCript = XTexto2
        End If
    End Function

    ''' <summary>
    ''' Each group of three decimal digits becomes one character, so "065066" gives "AB". The length
    ''' must be a multiple of three, or Substring throws on the last group.
    ''' </summary>
    Public Function ASCString(XTexto As String) As String
        Dim i As Integer
        Dim CTexto As String = ""
        For i = 0 To XTexto.Length - 1 Step 3
            CTexto = CTexto & Chr(XTexto.Substring(i, 3))
        Next
        ASCString = CTexto
    End Function

    Public Function DCriptAsc(fTexto As String) As String
        DCriptAsc = DCript(ASCString(fTexto))
    End Function

End Class
