' Gets a new treatment category name, saves it for the current centre, and then refreshes the
' category combo boxes on the treatment forms that are open. The name is trimmed before it is
' checked. An empty name is rejected with a resource message. A name beginning with "special" is
' also rejected, and because of Option Compare Text that check ignores case. The dialog closes
' itself whenever it loses focus.
Option Compare Text

Public Class AddCategoria

    ''' <summary>
    ''' Warning text from the resources, shown when the category name is empty.
    ''' </summary>
    Dim waR1 As String = My.Resources.addcategoria_01
    Private Sub SetStringLang() Handles Me.Load

    End Sub
    Private Sub AddClienteRapido_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ragsoc As String = CategoriaText.Text.Trim

        If ragsoc = String.Empty Then
            MsgBox(waR1, vbExclamation)
        Else
            ' Because comparison is text-based, "Special1" and "SPECIALE" are both refused here.
            If ragsoc Like "special*" Then
                MsgBox("Nome categoria non permesso", vbExclamation)
            Else
                'aggiungi categoria
                Dim catTrat As New CategoriaTrattamento(ragsoc, CentroUtente, 0)
                catTrat.Add()
                ' RecuparaIdentity is read after Add so that the new category's identity can be
                ' selected in the reloaded combo box.
                If VerificaFormAperto("NuovoTrattamento") = True Then
                    CaricaCategorieInComboBox(NuovoTrattamento.CategoriaText, False, False, False)
                    NuovoTrattamento.CategoriaText.SelectedValue = RecuparaIdentity("CategoriaTrattamento")
                End If
                If VerificaFormAperto("ModificaTrattamento") = True Then
                    CaricaCategorieInComboBox(ModificaTrattamento.CategoriaText, False, False, False)
                    ModificaTrattamento.CategoriaText.SelectedValue = RecuparaIdentity("CategoriaTrattamento")
                End If
                ' This form's combo box is only reloaded; nothing in it is selected.
                If VerificaFormAperto("NuovoTrattamentoToilettatura") = True Then
                    CaricaCategorieInComboBox(NuovoTrattamentoToilettatura.CategoriaText, False, False, False)
                End If
                Me.Close()
            End If
        End If
    End Sub
End Class
