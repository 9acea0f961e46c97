<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezionaSw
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelezionaSw))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CentroEsteticoRadio = New System.Windows.Forms.RadioButton()
        Me.ParrucchieriRadio = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Chiudi_Button = New System.Windows.Forms.Button()
        Me.Avanti_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.toilettaturaButton = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CentroEsteticoRadio
        '
        resources.ApplyResources(Me.CentroEsteticoRadio, "CentroEsteticoRadio")
        Me.CentroEsteticoRadio.Checked = True
        Me.CentroEsteticoRadio.Name = "CentroEsteticoRadio"
        Me.CentroEsteticoRadio.TabStop = True
        Me.CentroEsteticoRadio.UseVisualStyleBackColor = True
        '
        'ParrucchieriRadio
        '
        resources.ApplyResources(Me.ParrucchieriRadio, "ParrucchieriRadio")
        Me.ParrucchieriRadio.Name = "ParrucchieriRadio"
        Me.ParrucchieriRadio.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Chiudi_Button
        '
        resources.ApplyResources(Me.Chiudi_Button, "Chiudi_Button")
        Me.Chiudi_Button.Name = "Chiudi_Button"
        '
        'Avanti_Button
        '
        resources.ApplyResources(Me.Avanti_Button, "Avanti_Button")
        Me.Avanti_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Avanti_Button.Name = "Avanti_Button"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.toilettaturaButton)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CentroEsteticoRadio)
        Me.GroupBox1.Controls.Add(Me.ParrucchieriRadio)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'toilettaturaButton
        '
        resources.ApplyResources(Me.toilettaturaButton, "toilettaturaButton")
        Me.toilettaturaButton.Name = "toilettaturaButton"
        Me.toilettaturaButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'SelezionaSw
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Avanti_Button)
        Me.Controls.Add(Me.Chiudi_Button)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "SelezionaSw"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents CentroEsteticoRadio As RadioButton
    Friend WithEvents ParrucchieriRadio As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Chiudi_Button As Button
    Friend WithEvents Avanti_Button As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents toilettaturaButton As RadioButton
    Friend WithEvents PictureBox1 As PictureBox
End Class
