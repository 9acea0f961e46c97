<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchedaOperativaTrattamento
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchedaOperativaTrattamento))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ZonaText = New System.Windows.Forms.TextBox()
        Me.FototipoText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MorfoText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataValue = New System.Windows.Forms.DateTimePicker()
        Me.RepCosmText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TestText = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.JText = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.HzText = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ReazioneText = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GeneraButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ZonaText
        '
        resources.ApplyResources(Me.ZonaText, "ZonaText")
        Me.ZonaText.Name = "ZonaText"
        '
        'FototipoText
        '
        resources.ApplyResources(Me.FototipoText, "FototipoText")
        Me.FototipoText.Name = "FototipoText"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'MorfoText
        '
        resources.ApplyResources(Me.MorfoText, "MorfoText")
        Me.MorfoText.Name = "MorfoText"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'DataValue
        '
        resources.ApplyResources(Me.DataValue, "DataValue")
        Me.DataValue.Name = "DataValue"
        '
        'RepCosmText
        '
        resources.ApplyResources(Me.RepCosmText, "RepCosmText")
        Me.RepCosmText.Name = "RepCosmText"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TestText
        '
        resources.ApplyResources(Me.TestText, "TestText")
        Me.TestText.Name = "TestText"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'JText
        '
        resources.ApplyResources(Me.JText, "JText")
        Me.JText.Name = "JText"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'HzText
        '
        resources.ApplyResources(Me.HzText, "HzText")
        Me.HzText.Name = "HzText"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'ReazioneText
        '
        resources.ApplyResources(Me.ReazioneText, "ReazioneText")
        Me.ReazioneText.Name = "ReazioneText"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'GeneraButton
        '
        resources.ApplyResources(Me.GeneraButton, "GeneraButton")
        Me.GeneraButton.BackColor = System.Drawing.Color.SteelBlue
        Me.GeneraButton.ForeColor = System.Drawing.Color.White
        Me.GeneraButton.Name = "GeneraButton"
        Me.GeneraButton.UseVisualStyleBackColor = False
        '
        'SchedaOperativaTrattamento
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Controls.Add(Me.GeneraButton)
        Me.Controls.Add(Me.ReazioneText)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.HzText)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.JText)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TestText)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.RepCosmText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DataValue)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MorfoText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.FototipoText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ZonaText)
        Me.Controls.Add(Me.Label1)
        Me.Name = "SchedaOperativaTrattamento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents ZonaText As TextBox
    Friend WithEvents FototipoText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents MorfoText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents DataValue As DateTimePicker
    Friend WithEvents RepCosmText As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TestText As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents JText As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents HzText As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents ReazioneText As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents GeneraButton As Button
End Class
