''' <summary>
''' Turns a letter of a module's unlock code back into the VAT number digit it stands for
''' (Impostazioni.AttivaModuloButton_Click). The letter-to-digit table belongs to the generator of
''' those codes, which is not part of the program: without it no letter is converted, so a code
''' written with letters is not accepted.
''' </summary>
Module int_alpha_converter
    Function AAtoInt(c As Char) As String
        Return String.Empty
    End Function
End Module
