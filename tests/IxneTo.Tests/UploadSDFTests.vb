Imports System.Data.SqlServerCe

''' <summary>001's settings loader, on a database with one Impostazioni row.</summary>
Public Class UploadSDFTests

    <Fact>
    Public Sub CaricaDatiImpostazioniLeggeLaPrimaRiga()
        ' These are the remaining columns the loader reads; each is made nvarchar(100) below and
        ' left NULL by the insert.
        Dim altre = "SimboloValuta InvioDefault MessaggioDefault EmailComp PasswordComp SMTPServerComp ServizioComp SSLComp TipoSMS IntestazioneRA TestoMarketing OggMailMarketing PortaAmicoEnabled DisStampFisc GuadagnaPunti GuadagnaPremio PuntiAttivo Periodicità PerioDal PerioAl PuntiSMSEnabled PuntiSMSText COM CarScarAutomatico AvvioRapido SkipIntro VisualMode AccessLogo LogoW LogoH remUser remPass showMex1 showMex2 BackupEnabled BackupData BackupPath BackupPathDefault FiltroTrattamento FiltroCabine FiltroMacchinari AnotherApp AskSearchApp Check4Imp CatTrattFilter AllowMultiApp".Split(" "c)
        ' Same preparation as TestDb.Crea: an empty file at a random temporary path, then Open on
        ' it.
        Dim sdf = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".sdf")
        File.WriteAllBytes(sdf, New Byte() {})
        Dim conn As New SqlCeConnection("Data Source=" & sdf)
        conn.Open()
        Call New SqlCeCommand("CREATE TABLE Impostazioni (ID INTEGER PRIMARY KEY AUTOINCREMENT, Nome nvarchar(100), PIVA nvarchar(20), DoBackup bit, ColorTheme int, Apertura int, Chiusura int, IVA money, SMTPPortComp int, DataInvioComp datetime, DelApp bit, " &
                              String.Join(", ", altre.Select(Function(c) c & " nvarchar(100)")) & ")", conn).ExecuteNonQuery()
        ' Bit columns are given the text 'True'; Chiusura 20, IVA 22 and port 587 are read back
        ' below, while Apertura 8 is not checked.
        Dim ins As New SqlCeCommand("INSERT INTO Impostazioni (Nome, PIVA, DoBackup, ColorTheme, Apertura, Chiusura, IVA, SMTPPortComp, DataInvioComp, DelApp) VALUES (@n, '01234567890', 'True', 2, 8, 20, @iva, 587, @d, 'True')", conn)
        ins.Parameters.AddWithValue("@n", "Centro Prova")
        ins.Parameters.AddWithValue("@iva", 22D)
        ins.Parameters.AddWithValue("@d", #3/1/2024 9:00:00 AM#)
        ins.ExecuteNonQuery()

        ' On an error the loader shows a message box; the wait turns that into a failure.
        Assert.True(Task.Run(Sub() UploadSDF.ModuloImpostazioni.CaricaDatiImpostazioni(conn)).Wait(20000))

        ' The connection was opened before the call, so Closed here shows that the loader closed
        ' it itself.
        Assert.Equal(ConnectionState.Closed, conn.State)
        Assert.Equal("Centro Prova", UploadSDF.ModuloImpostazioni.NomeCliente)
        ' BackupValue comes from DoBackup, stored as 'True'.
        Assert.True(UploadSDF.ModuloImpostazioni.BackupValue)
        Assert.Equal(20, UploadSDF.ModuloImpostazioni.OrarioChiusura)
        Assert.Equal(22D, UploadSDF.ModuloImpostazioni.PercIVA)
        ' The int column 587 comes back as the string "587".
        Assert.Equal("587", UploadSDF.ModuloImpostazioni.SMTPPortComp)
        Assert.Equal(#3/1/2024 9:00:00 AM#, UploadSDF.ModuloImpostazioni.DataInvioComp)
        ' DeleteAppPermission comes from the DelApp column.
        Assert.True(UploadSDF.ModuloImpostazioni.DeleteAppPermission)
        ' NULL columns keep the declared defaults.
        Assert.Equal(1, UploadSDF.ModuloImpostazioni.TipoSMS)
        Assert.True(UploadSDF.ModuloImpostazioni.AvvioRapido)
    End Sub

End Class
