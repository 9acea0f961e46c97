' Stores two string values, named a and b, under the current user's IxneTo registry key, and reads
' a Language value from the IxneTo_Installer key. CreaChiaveRegistro writes the ValoreChiave and
' Data properties out, and PopolaChiaveRegistro reads them back through the two loader functions.
' The two Exist functions only report whether a key can be opened, so callers can check before
' loading.
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Security.Cryptography

Public Class ChiaveReg

    Public Property ValoreChiave As String
    Public Property Data As String
    Public Property Lang As String

    Public Sub New()
        ValoreChiave = ""
        Data = ""
        Lang = ""

    End Sub

    ''' <summary>
    ''' Lang is left as Nothing here, while the parameterless constructor sets it to an empty
    ''' string.
    ''' </summary>
    Public Sub New(Accettato As String, data As String)

        ValoreChiave = Accettato
        Me.Data = data
    End Sub

    Public Function CaricaChiaveRegistro()

        Dim reg As RegistryKey

        reg = Registry.CurrentUser.OpenSubKey("Software\\IxneTo", True)
        ' OpenSubKey returns Nothing for a missing key, so this GetValue call would throw; a
        ' missing value a yields Nothing.
        Return reg.GetValue("a")

    End Function

    Public Function CaricaChiaveDataTrial()

        Dim reg As RegistryKey

        reg = Registry.CurrentUser.OpenSubKey("Software\\IxneTo", True)
        Return reg.GetValue("b")

    End Function

    Public Sub CreaChiaveRegistro()

        Dim reg As RegistryKey

        ' CreateSubKey opens an existing key instead of failing, so repeated calls overwrite
        ' values a and b.
        reg = Registry.CurrentUser.CreateSubKey("Software")

        Dim reg1 = reg.CreateSubKey("IxneTo")
        reg1.SetValue("a", ValoreChiave)
        reg1.SetValue("b", Data)

    End Sub

    Public Function ChiaveExist() As Boolean

        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("Software\IxneTo\", True)
        If reg Is Nothing Then  'Chiave di registro non esiste
            Return False
        End If
        Return True
    End Function

    Public Sub PopolaChiaveRegistro()

        ' GetValue results arrive as Object and are converted to String on assignment; a missing
        ' value leaves the property Nothing.
        ValoreChiave = CaricaChiaveRegistro()
        Data = CaricaChiaveDataTrial()

    End Sub


#Region "Lang"

    Public Function CaricaChiaveRegistroLingua() As String

        Dim Lang As String
        Dim reg As RegistryKey

        reg = Registry.CurrentUser.OpenSubKey("Software\IxneTo_Installer", True)

        ' A missing Language value makes this function return Nothing.
        Lang = reg.GetValue("Language")
        reg.Close()

        Return Lang

    End Function

    Public Function ChiaveExistLingua() As Boolean

        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("Software\IxneTo_Installer\", True)
        If reg Is Nothing Then  'Chiave di registro non esiste
            Return False
        End If
        reg.Close()
        Return True
    End Function

#End Region

End Class
