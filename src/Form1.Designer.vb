<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EStrFile = New System.Windows.Forms.TextBox()
        Me.btnSelSrt = New System.Windows.Forms.Button()
        Me.btnOpenSrt = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lstSRT = New System.Windows.Forms.ListBox()
        Me.eEncode = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDoacao = New System.Windows.Forms.Button()
        Me.ESize = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Srt File:"
        '
        'EStrFile
        '
        Me.EStrFile.BackColor = System.Drawing.SystemColors.Window
        Me.EStrFile.Location = New System.Drawing.Point(15, 25)
        Me.EStrFile.Name = "EStrFile"
        Me.EStrFile.ReadOnly = True
        Me.EStrFile.Size = New System.Drawing.Size(459, 20)
        Me.EStrFile.TabIndex = 0
        Me.EStrFile.TabStop = False
        '
        'btnSelSrt
        '
        Me.btnSelSrt.BackColor = System.Drawing.SystemColors.Window
        Me.btnSelSrt.Image = CType(resources.GetObject("btnSelSrt.Image"), System.Drawing.Image)
        Me.btnSelSrt.Location = New System.Drawing.Point(474, 24)
        Me.btnSelSrt.Name = "btnSelSrt"
        Me.btnSelSrt.Size = New System.Drawing.Size(36, 22)
        Me.btnSelSrt.TabIndex = 1
        Me.btnSelSrt.UseVisualStyleBackColor = False
        '
        'btnOpenSrt
        '
        Me.btnOpenSrt.BackColor = System.Drawing.SystemColors.Window
        Me.btnOpenSrt.Location = New System.Drawing.Point(685, 24)
        Me.btnOpenSrt.Name = "btnOpenSrt"
        Me.btnOpenSrt.Size = New System.Drawing.Size(57, 23)
        Me.btnOpenSrt.TabIndex = 3
        Me.btnOpenSrt.Text = "Open"
        Me.btnOpenSrt.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(15, 308)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(251, 64)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lstSRT
        '
        Me.lstSRT.FormattingEnabled = True
        Me.lstSRT.Location = New System.Drawing.Point(15, 51)
        Me.lstSRT.Name = "lstSRT"
        Me.lstSRT.Size = New System.Drawing.Size(727, 251)
        Me.lstSRT.TabIndex = 7
        '
        'eEncode
        '
        Me.eEncode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.eEncode.FormattingEnabled = True
        Me.eEncode.Items.AddRange(New Object() {"None", "ISO-8859-1", "UTF8", "UTF32", "Unicode"})
        Me.eEncode.Location = New System.Drawing.Point(549, 25)
        Me.eEncode.Name = "eEncode"
        Me.eEncode.Size = New System.Drawing.Size(134, 21)
        Me.eEncode.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(546, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Encoding:"
        '
        'lblColor
        '
        Me.lblColor.BackColor = System.Drawing.Color.Yellow
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor.ForeColor = System.Drawing.Color.Yellow
        Me.lblColor.Location = New System.Drawing.Point(437, 349)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(118, 21)
        Me.lblColor.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(434, 333)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Subtitle Color:"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Window
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(643, 349)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 22)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnDoacao
        '
        Me.btnDoacao.BackColor = System.Drawing.Color.White
        Me.btnDoacao.Location = New System.Drawing.Point(272, 308)
        Me.btnDoacao.Name = "btnDoacao"
        Me.btnDoacao.Size = New System.Drawing.Size(75, 64)
        Me.btnDoacao.TabIndex = 4
        Me.btnDoacao.Text = "Make a Donation"
        Me.btnDoacao.UseVisualStyleBackColor = False
        '
        'ESize
        '
        Me.ESize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ESize.FormattingEnabled = True
        Me.ESize.Location = New System.Drawing.Point(561, 349)
        Me.ESize.Name = "ESize"
        Me.ESize.Size = New System.Drawing.Size(76, 21)
        Me.ESize.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(558, 333)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Size:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(753, 382)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ESize)
        Me.Controls.Add(Me.btnDoacao)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.eEncode)
        Me.Controls.Add(Me.lstSRT)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnOpenSrt)
        Me.Controls.Add(Me.btnSelSrt)
        Me.Controls.Add(Me.EStrFile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SrtColor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents EStrFile As TextBox
    Friend WithEvents btnSelSrt As Button
    Friend WithEvents btnOpenSrt As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents lstSRT As ListBox
    Friend WithEvents eEncode As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lblColor As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents btnDoacao As Button
    Friend WithEvents ESize As ComboBox
    Friend WithEvents Label4 As Label
End Class
