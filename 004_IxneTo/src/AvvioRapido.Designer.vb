<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AvvioRapido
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AvvioRapido))
        Me.FBButton = New System.Windows.Forms.Button()
        Me.AiutaButton = New System.Windows.Forms.Button()
        Me.ModuliButton = New System.Windows.Forms.Button()
        Me.ContattaciButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CentriComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FBButton
        '
        resources.ApplyResources(Me.FBButton, "FBButton")
        Me.FBButton.BackColor = System.Drawing.Color.Gainsboro
        Me.FBButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FBButton.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.FBButton.FlatAppearance.BorderSize = 3
        Me.FBButton.ForeColor = System.Drawing.Color.Firebrick
        Me.FBButton.Name = "FBButton"
        Me.FBButton.UseVisualStyleBackColor = False
        '
        'AiutaButton
        '
        resources.ApplyResources(Me.AiutaButton, "AiutaButton")
        Me.AiutaButton.BackColor = System.Drawing.Color.Gainsboro
        Me.AiutaButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AiutaButton.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.AiutaButton.FlatAppearance.BorderSize = 3
        Me.AiutaButton.ForeColor = System.Drawing.Color.Firebrick
        Me.AiutaButton.Name = "AiutaButton"
        Me.AiutaButton.UseVisualStyleBackColor = False
        '
        'ModuliButton
        '
        resources.ApplyResources(Me.ModuliButton, "ModuliButton")
        Me.ModuliButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ModuliButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ModuliButton.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ModuliButton.FlatAppearance.BorderSize = 3
        Me.ModuliButton.ForeColor = System.Drawing.Color.Firebrick
        Me.ModuliButton.Name = "ModuliButton"
        Me.ModuliButton.UseVisualStyleBackColor = False
        '
        'ContattaciButton
        '
        resources.ApplyResources(Me.ContattaciButton, "ContattaciButton")
        Me.ContattaciButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ContattaciButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ContattaciButton.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ContattaciButton.FlatAppearance.BorderSize = 3
        Me.ContattaciButton.ForeColor = System.Drawing.Color.Firebrick
        Me.ContattaciButton.Name = "ContattaciButton"
        Me.ContattaciButton.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.CentriComboBox)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'CentriComboBox
        '
        resources.ApplyResources(Me.CentriComboBox, "CentriComboBox")
        Me.CentriComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CentriComboBox.FormattingEnabled = True
        Me.CentriComboBox.Name = "CentriComboBox"
        '
        'AvvioRapido
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ContattaciButton)
        Me.Controls.Add(Me.ModuliButton)
        Me.Controls.Add(Me.AiutaButton)
        Me.Controls.Add(Me.FBButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AvvioRapido"
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FBButton As Button
    Friend WithEvents AiutaButton As Button
    Friend WithEvents ModuliButton As Button
    Friend WithEvents ContattaciButton As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CentriComboBox As ComboBox
End Class
