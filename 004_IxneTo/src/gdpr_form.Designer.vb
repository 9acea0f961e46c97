<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gdpr_form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(gdpr_form))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RicherTextBox1 = New RicherTextBox.RicherTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.fileLoadLabel = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.RicherTextBox1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(649, 370)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Testo:"
        '
        'RicherTextBox1
        '
        Me.RicherTextBox1.AlignCenterVisible = True
        Me.RicherTextBox1.AlignLeftVisible = True
        Me.RicherTextBox1.AlignRightVisible = True
        Me.RicherTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RicherTextBox1.BoldVisible = True
        Me.RicherTextBox1.BulletsVisible = False
        Me.RicherTextBox1.ChooseFontVisible = True
        Me.RicherTextBox1.FindReplaceVisible = True
        Me.RicherTextBox1.FontColorVisible = True
        Me.RicherTextBox1.FontFamilyVisible = True
        Me.RicherTextBox1.FontSizeVisible = True
        Me.RicherTextBox1.GroupAlignmentVisible = True
        Me.RicherTextBox1.GroupBoldUnderlineItalicVisible = True
        Me.RicherTextBox1.GroupFontColorVisible = True
        Me.RicherTextBox1.GroupFontNameAndSizeVisible = True
        Me.RicherTextBox1.GroupIndentationAndBulletsVisible = False
        Me.RicherTextBox1.GroupInsertVisible = False
        Me.RicherTextBox1.GroupSaveAndLoadVisible = False
        Me.RicherTextBox1.GroupZoomVisible = False
        Me.RicherTextBox1.IndentVisible = True
        Me.RicherTextBox1.InsertPictureVisible = False
        Me.RicherTextBox1.ItalicVisible = True
        Me.RicherTextBox1.LoadVisible = False
        Me.RicherTextBox1.Location = New System.Drawing.Point(6, 19)
        Me.RicherTextBox1.Name = "RicherTextBox1"
        Me.RicherTextBox1.OutdentVisible = False
        Me.RicherTextBox1.Rtf = "{\rtf1\ansi\ansicpg1251\deff0\nouicompat{\fonttbl{\f0\fnil\fcharset204 Microsoft Sa" & _
    "ns Serif;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.19041}\viewkind4\uc1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1049" &
    " RicherTextBox1\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.RicherTextBox1.SaveVisible = False
        Me.RicherTextBox1.SeparatorAlignVisible = True
        Me.RicherTextBox1.SeparatorBoldUnderlineItalicVisible = True
        Me.RicherTextBox1.SeparatorFontColorVisible = True
        Me.RicherTextBox1.SeparatorFontVisible = True
        Me.RicherTextBox1.SeparatorIndentAndBulletsVisible = False
        Me.RicherTextBox1.SeparatorInsertVisible = False
        Me.RicherTextBox1.SeparatorSaveLoadVisible = True
        Me.RicherTextBox1.Size = New System.Drawing.Size(637, 316)
        Me.RicherTextBox1.TabIndex = 2
        Me.RicherTextBox1.ToolStripVisible = True
        Me.RicherTextBox1.UnderlineVisible = True
        Me.RicherTextBox1.WordWrapVisible = True
        Me.RicherTextBox1.ZoomFactorTextVisible = False
        Me.RicherTextBox1.ZoomInVisible = False
        Me.RicherTextBox1.ZoomOutVisible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(327, 341)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(157, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Salva"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(164, 341)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(157, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Stampa"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label1.BackColor = System.Drawing.Color.PowderBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(93, 392)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(474, 74)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(661, 469)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Creazione file GDPR:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.fileLoadLabel)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Location = New System.Drawing.Point(504, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(169, 469)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Caricamento nel software del file firmato:"
        Me.GroupBox3.Visible = False
        '
        'fileLoadLabel
        '
        Me.fileLoadLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fileLoadLabel.Location = New System.Drawing.Point(6, 196)
        Me.fileLoadLabel.Name = "fileLoadLabel"
        Me.fileLoadLabel.Size = New System.Drawing.Size(157, 16)
        Me.fileLoadLabel.TabIndex = 5
        Me.fileLoadLabel.Text = "File caricato:"
        Me.fileLoadLabel.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Location = New System.Drawing.Point(6, 215)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(157, 62)
        Me.Panel1.TabIndex = 4
        Me.Panel1.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(0, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(157, 23)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Apri file caricato"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(0, 32)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(157, 23)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Elimina file"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 134)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 166)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(157, 23)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Carica file"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'gdpr_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 493)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "gdpr_form"
        Me.Text = "GDPR"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents RicherTextBox1 As RicherTextBox.RicherTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents fileLoadLabel As Label
    Friend WithEvents Panel1 As Panel
End Class
