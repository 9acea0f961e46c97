Imports System.Data.SqlServerCe

' The program's modules share one state (connection, logged user, open forms): the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestFramework("IxneTo.Tests.AvvioTest", "IxneTo.Tests")>

''' <summary>
''' Runs before any test. The program reads StringText.txt beside the running executable (here the
''' test host) when its module ModuloAccesso first loads: an empty one there means the default
''' connection, which each test then points at its own database.
''' </summary>
Public Class AvvioTest
    Inherits Sdk.XunitTestFramework

    Public Sub New(messageSink As Abstractions.IMessageSink)
        MyBase.New(messageSink)
        Dim testo = Path.Combine(Windows.Forms.Application.StartupPath, "StringText.txt")
        If Not File.Exists(testo) Then File.WriteAllText(testo, "")
    End Sub
End Class

''' <summary>Fresh databases for the tests, made from IxneTo.sql through the SQL Server Compact stand-in.</summary>
Public Module TestDb

    ''' <summary>Makes IxneTo.sdf in a new temporary folder and returns its connection string.</summary>
    Public Function Crea() As String
        Dim cartella = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(cartella)
        Dim sdf = Path.Combine(cartella, "IxneTo.sdf")
        File.WriteAllBytes(sdf, New Byte() {})
        Dim cs = "Data Source=" & sdf
        Using cn As New SqlCeConnection(cs)
            cn.Open()
            Call New SqlCeCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IxneTo.sql")), cn).ExecuteNonQuery()
        End Using
        Return cs
    End Function

    ''' <summary>Points the program's connection at a fresh database and returns its connection string.</summary>
    Public Function Apri() As String
        Dim cs = Crea()
        ModuloAccesso.Conn.ConnectionString = cs
        Return cs
    End Function

End Module
