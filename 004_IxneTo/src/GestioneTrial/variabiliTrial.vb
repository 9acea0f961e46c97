Option Compare Text

Imports System.Reflection

Namespace GestioneTrial
Module variabiliTrial
    Public Const MaxLoginInTrial = 22
    Public Const MinNumModuliAttivati = 5
    Public Const NumMaxProdotti = 50
    Public Const MaxAppConCabine = 45


    Public trialActive As Boolean = False
    Public Opzione1 As Boolean = False
    Public Opzione2 As Boolean = False

    ''' <summary>
    ''' Counts the distinct module names that are active. With the USB flag set it reads add-on.ns
    ''' in the startup folder, one name per line; otherwise it reads the values of
    ''' HKCU\Software\IxneTo_Premium. A missing file, a missing key or a key with no values gives 0,
    ''' and a name that appears more than once is counted once.
    ''' </summary>
    Function nModuliAttiviReal() As Integer
        Dim ListModuli As New Collection


        If LockPremium.IxneTo_USB Then
            If IO.File.Exists(Application.StartupPath & "\add-on.ns") Then
                Dim sr As IO.StreamReader = New IO.StreamReader(Application.StartupPath & "\add-on.ns")
                Do While sr.EndOfStream = False
                    Dim NomeFunzione As String = sr.ReadLine
                    ' A line is added only when StampaAppuntamenti.IsInCollection reports it is
                    ' not already in ListModuli, so the final Count holds distinct names.
                    If StampaAppuntamenti.IsInCollection(ListModuli, NomeFunzione) = False Then
                        ListModuli.Add(NomeFunzione)
                    End If
                Loop
                sr.Close()
            Else
                Return 0
            End If
        Else


            Dim chiave As Microsoft.Win32.RegistryKey
            chiave = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software")
            chiave = chiave.OpenSubKey("IxneTo_Premium")
            If IsNothing(chiave) Then
                ' An absent IxneTo_Premium subkey returns Nothing, and this check stops before
                ' ValueCount is read on it.
                Return 0
            End If
            If chiave.ValueCount = 0 Then
                Return 0
            End If
            For i As Integer = 0 To (chiave.ValueCount - 1)
                ' The Integer index is converted to a string, so the values looked up are the ones
                ' named "0", "1" and so on, up to ValueCount - 1.
                Dim NomeChiave As String = chiave.GetValue(i)
                If StampaAppuntamenti.IsInCollection(ListModuli, NomeChiave) = False Then
                    ListModuli.Add(NomeChiave)
                End If
            Next
        End If

        Return ListModuli.Count
    End Function

End Module
End Namespace
