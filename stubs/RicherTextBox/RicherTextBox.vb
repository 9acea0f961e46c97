' Stands in for the RicherTextBox library: a rich-text editor (UserControl) made of a toolbar and a
' RichTextBox. Each *Visible switch shows or hides one tool, a Group* switch a whole group of
' tools, a Separator* switch one separator.
Imports System.Drawing
Imports System.Windows.Forms

Namespace RicherTextBox

    Public Class RicherTextBox
        Inherits UserControl

        Private ReadOnly testo As New RichTextBox With {.Dock = DockStyle.Fill, .HideSelection = False}
        Private ReadOnly barra As New ToolStrip
        Private ReadOnly caratteri As New ToolStripComboBox With {.ToolTipText = "Carattere", .DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly dimensioni As New ToolStripComboBox With {.ToolTipText = "Dimensione", .Width = 45}
        Private ReadOnly zoom As New ToolStripLabel("100%")
        Private ReadOnly salva, apri, sepSalvaApri, sceltaFont, sepFont, grassetto, corsivo, sottolineato, sepStile,
            colore, sepColore, sinistra, centro, destra, sepAllinea, elenco, rientra, riduciRientro, sepRientro,
            immagine, sepInserisci, zoomPiu, zoomMeno, trova As ToolStripItem
        Private ReadOnly aCapo As ToolStripButton

        Public Property SaveVisible As Boolean = True
        Public Property LoadVisible As Boolean = True
        Public Property SeparatorSaveLoadVisible As Boolean = True
        Public Property GroupSaveAndLoadVisible As Boolean = True
        Public Property FontFamilyVisible As Boolean = True
        Public Property FontSizeVisible As Boolean = True
        Public Property ChooseFontVisible As Boolean = True
        Public Property SeparatorFontVisible As Boolean = True
        Public Property GroupFontNameAndSizeVisible As Boolean = True
        Public Property BoldVisible As Boolean = True
        Public Property ItalicVisible As Boolean = True
        Public Property UnderlineVisible As Boolean = True
        Public Property SeparatorBoldUnderlineItalicVisible As Boolean = True
        Public Property GroupBoldUnderlineItalicVisible As Boolean = True
        Public Property FontColorVisible As Boolean = True
        Public Property SeparatorFontColorVisible As Boolean = True
        Public Property GroupFontColorVisible As Boolean = True
        Public Property AlignLeftVisible As Boolean = True
        Public Property AlignCenterVisible As Boolean = True
        Public Property AlignRightVisible As Boolean = True
        Public Property SeparatorAlignVisible As Boolean = True
        Public Property GroupAlignmentVisible As Boolean = True
        Public Property BulletsVisible As Boolean = True
        Public Property IndentVisible As Boolean = True
        Public Property OutdentVisible As Boolean = True
        Public Property SeparatorIndentAndBulletsVisible As Boolean = True
        Public Property GroupIndentationAndBulletsVisible As Boolean = True
        Public Property InsertPictureVisible As Boolean = True
        Public Property SeparatorInsertVisible As Boolean = True
        Public Property GroupInsertVisible As Boolean = True
        Public Property ZoomInVisible As Boolean = True
        Public Property ZoomOutVisible As Boolean = True
        Public Property ZoomFactorTextVisible As Boolean = True
        Public Property GroupZoomVisible As Boolean = True
        Public Property FindReplaceVisible As Boolean = True
        Public Property WordWrapVisible As Boolean = True
        Public Property ToolStripVisible As Boolean = True

        ''' <summary>The document as RTF.</summary>
        Public Property Rtf As String
            Get
                Return testo.Rtf
            End Get
            Set(value As String)
                testo.Rtf = value
            End Set
        End Property

        Public Sub New()
            salva = Bottone("Salva", "Salva in un file RTF", AddressOf SalvaFile)
            apri = Bottone("Apri", "Apri un file RTF", AddressOf ApriFile)
            sepSalvaApri = Separatore()
            For Each f In FontFamily.Families
                caratteri.Items.Add(f.Name)
            Next
            dimensioni.Items.AddRange(New Object() {8, 9, 10, 11, 12, 14, 16, 18, 20, 24, 28, 36, 48, 72})
            AddHandler caratteri.SelectedIndexChanged, Sub() CambiaFont(caratteri.Text, 0)
            AddHandler dimensioni.SelectedIndexChanged, Sub() CambiaFont(Nothing, CSng(dimensioni.SelectedItem))
            AddHandler dimensioni.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter AndAlso IsNumeric(dimensioni.Text) Then CambiaFont(Nothing, CSng(dimensioni.Text))
            barra.Items.AddRange(New ToolStripItem() {caratteri, dimensioni})
            sceltaFont = Bottone("Font...", "Scegli il carattere", AddressOf ScegliFont)
            sepFont = Separatore()
            grassetto = Bottone("G", "Grassetto", Sub() CambiaStile(FontStyle.Bold))
            corsivo = Bottone("C", "Corsivo", Sub() CambiaStile(FontStyle.Italic))
            sottolineato = Bottone("S", "Sottolineato", Sub() CambiaStile(FontStyle.Underline))
            sepStile = Separatore()
            colore = Bottone("Colore", "Colore del testo", AddressOf ScegliColore)
            sepColore = Separatore()
            sinistra = Bottone("Sx", "Allinea a sinistra", Sub() testo.SelectionAlignment = HorizontalAlignment.Left)
            centro = Bottone("Centro", "Centra", Sub() testo.SelectionAlignment = HorizontalAlignment.Center)
            destra = Bottone("Dx", "Allinea a destra", Sub() testo.SelectionAlignment = HorizontalAlignment.Right)
            sepAllinea = Separatore()
            elenco = Bottone("Elenco", "Elenco puntato", Sub() testo.SelectionBullet = Not testo.SelectionBullet)
            rientra = Bottone("Rientro +", "Aumenta rientro", Sub() testo.SelectionIndent += 20)
            riduciRientro = Bottone("Rientro -", "Riduci rientro", Sub() testo.SelectionIndent = Math.Max(0, testo.SelectionIndent - 20))
            sepRientro = Separatore()
            immagine = Bottone("Immagine", "Inserisci immagine", AddressOf InserisciImmagine)
            sepInserisci = Separatore()
            zoomPiu = Bottone("Zoom +", "Ingrandisci", Sub() CambiaZoom(1.25F))
            zoomMeno = Bottone("Zoom -", "Riduci", Sub() CambiaZoom(0.8F))
            barra.Items.Add(zoom)
            trova = Bottone("Trova", "Trova e sostituisci", AddressOf TrovaSostituisci)
            aCapo = Bottone("A capo", "A capo automatico", Sub() testo.WordWrap = aCapo.Checked)
            aCapo.CheckOnClick = True
            aCapo.Checked = testo.WordWrap
            Controls.Add(testo)
            Controls.Add(barra)
        End Sub

        ''' <summary>The switches take effect when the control is first shown, after the form has set them.</summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            ' The switches are read only here, when the control first loads, so changing one
            ' afterwards has no effect. In the library, each Visible property shows or hides its
            ' tool as soon as it is set.
            salva.Available = GroupSaveAndLoadVisible And SaveVisible
            apri.Available = GroupSaveAndLoadVisible And LoadVisible
            sepSalvaApri.Available = SeparatorSaveLoadVisible
            caratteri.Available = GroupFontNameAndSizeVisible And FontFamilyVisible
            dimensioni.Available = GroupFontNameAndSizeVisible And FontSizeVisible
            sceltaFont.Available = GroupFontNameAndSizeVisible And ChooseFontVisible
            sepFont.Available = SeparatorFontVisible
            grassetto.Available = GroupBoldUnderlineItalicVisible And BoldVisible
            corsivo.Available = GroupBoldUnderlineItalicVisible And ItalicVisible
            sottolineato.Available = GroupBoldUnderlineItalicVisible And UnderlineVisible
            sepStile.Available = SeparatorBoldUnderlineItalicVisible
            colore.Available = GroupFontColorVisible And FontColorVisible
            sepColore.Available = SeparatorFontColorVisible
            sinistra.Available = GroupAlignmentVisible And AlignLeftVisible
            centro.Available = GroupAlignmentVisible And AlignCenterVisible
            destra.Available = GroupAlignmentVisible And AlignRightVisible
            sepAllinea.Available = SeparatorAlignVisible
            elenco.Available = GroupIndentationAndBulletsVisible And BulletsVisible
            rientra.Available = GroupIndentationAndBulletsVisible And IndentVisible
            riduciRientro.Available = GroupIndentationAndBulletsVisible And OutdentVisible
            sepRientro.Available = SeparatorIndentAndBulletsVisible
            immagine.Available = GroupInsertVisible And InsertPictureVisible
            sepInserisci.Available = SeparatorInsertVisible
            zoomPiu.Available = GroupZoomVisible And ZoomInVisible
            zoomMeno.Available = GroupZoomVisible And ZoomOutVisible
            zoom.Available = GroupZoomVisible And ZoomFactorTextVisible
            trova.Available = FindReplaceVisible
            aCapo.Available = WordWrapVisible
            barra.Visible = ToolStripVisible
            MyBase.OnLoad(e)
        End Sub

        Private Function Bottone(etichetta As String, suggerimento As String, azione As Action) As ToolStripButton
            Dim b As New ToolStripButton(etichetta) With {.ToolTipText = suggerimento}
            AddHandler b.Click, Sub() azione()
            barra.Items.Add(b)
            Return b
        End Function

        Private Function Separatore() As ToolStripSeparator
            Dim s As New ToolStripSeparator
            barra.Items.Add(s)
            Return s
        End Function

        ''' <summary>The selection's font, or the control's when the selection mixes fonts.</summary>
        Private Function FontSelezione() As Font
            Return If(testo.SelectionFont, testo.Font)
        End Function

        Private Sub CambiaStile(stile As FontStyle)
            Dim f = FontSelezione()
            testo.SelectionFont = New Font(f, f.Style Xor stile)
        End Sub

        Private Sub CambiaFont(nome As String, dimensione As Single)
            Dim f = FontSelezione()
            testo.SelectionFont = New Font(If(nome, f.FontFamily.Name), If(dimensione > 0, dimensione, f.Size), f.Style)
        End Sub

        Private Sub ScegliFont()
            Using d As New FontDialog With {.Font = FontSelezione()}
                If d.ShowDialog() = DialogResult.OK Then testo.SelectionFont = d.Font
            End Using
        End Sub

        Private Sub ScegliColore()
            Using d As New ColorDialog With {.Color = testo.SelectionColor}
                If d.ShowDialog() = DialogResult.OK Then testo.SelectionColor = d.Color
            End Using
        End Sub

        Private Sub CambiaZoom(fattore As Single)
            testo.ZoomFactor = Math.Min(64, Math.Max(0.1F, testo.ZoomFactor * fattore))
            zoom.Text = Math.Round(testo.ZoomFactor * 100) & "%"
        End Sub

        Private Sub InserisciImmagine()
            Using d As New OpenFileDialog With {.Filter = "Immagini|*.bmp;*.jpg;*.jpeg;*.png;*.gif"}
                If d.ShowDialog() <> DialogResult.OK Then Return
                Clipboard.SetImage(Image.FromFile(d.FileName))
                testo.Paste()
            End Using
        End Sub

        Private Sub SalvaFile()
            Using d As New SaveFileDialog With {.Filter = "RTF|*.rtf"}
                If d.ShowDialog() = DialogResult.OK Then testo.SaveFile(d.FileName)
            End Using
        End Sub

        Private Sub ApriFile()
            Using d As New OpenFileDialog With {.Filter = "RTF|*.rtf"}
                If d.ShowDialog() = DialogResult.OK Then testo.LoadFile(d.FileName)
            End Using
        End Sub

        ''' <summary>
        ''' Finds the next occurrence after the cursor (from the top once the end is reached); with a
        ''' replacement given, replaces every occurrence instead.
        ''' </summary>
        Private Sub TrovaSostituisci()
            Dim cerca = InputBox("Trova:", "Trova e sostituisci")
            If cerca = "" Then Return
            Dim sostituisci = InputBox("Sostituisci con (vuoto per cercare soltanto):", "Trova e sostituisci")
            If sostituisci = "" Then
                Dim pos = testo.Find(cerca, Math.Min(testo.TextLength, testo.SelectionStart + testo.SelectionLength), RichTextBoxFinds.None)
                If pos < 0 Then pos = testo.Find(cerca, 0, RichTextBoxFinds.None)
                If pos < 0 Then MsgBox("Testo non trovato.", MsgBoxStyle.Information)
                Return
            End If
            Dim inizio = 0
            Do
                Dim pos = testo.Find(cerca, inizio, RichTextBoxFinds.None)
                If pos < 0 Then Exit Do
                testo.SelectedText = sostituisci
                inizio = pos + sostituisci.Length
            Loop While inizio < testo.TextLength
        End Sub
    End Class
End Namespace
