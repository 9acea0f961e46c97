''' <summary>
''' Opening and finding the program's windows. Forms are matched by their Name, ignoring case.
''' </summary>
Module FunzioniFormMDI
    ''' <summary>
    ''' Shows frm as a child of mdiParent and brings it forward. The form is shown before the call
    ''' returns, so callers fill its controls afterwards.
    ''' </summary>
    Sub ApriForm(frm As Form, mdiParent As Form)
        frm.MdiParent = mdiParent
        frm.Show()
        frm.Activate()
    End Sub

    Function VerificaFormAperto(formName As String) As Boolean
        For Each frm As Form In Application.OpenForms
            If String.Equals(frm.Name, formName, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Sub VerificaEChiudiFormAperto(formName As String)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If String.Equals(frm.Name, formName, StringComparison.OrdinalIgnoreCase) Then frm.Close()
        Next
    End Sub

    Function ResizeImage(image As Image, size As Size, Optional preserveAspectRatio As Boolean = True) As Image
        Return GestioneDimagrimento.ResizeImage(image, size, preserveAspectRatio)
    End Function
End Module
