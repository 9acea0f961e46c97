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
        ' The program writes its exports on the user's desktop, which a user account has.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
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

''' <summary>
''' Answers the program's message boxes while it lives, as a user would, and keeps their texts:
''' each MsgBox with <see cref="Risposta"/>, each InputBox (a plain modal Form with a TextBox) with
''' <see cref="Testo"/> and OK. Other dialogs are left to the test.
''' </summary>
Public Class Messaggi
    Implements IDisposable

    Public ReadOnly Testi As New List(Of String)
    Public Risposta As Windows.Forms.DialogResult
    Public Testo As String
    Private ReadOnly _timer As New Windows.Forms.Timer With {.Interval = 50}

    Public Sub New(Optional risposta As Windows.Forms.DialogResult = Windows.Forms.DialogResult.Yes, Optional testo As String = "")
        Me.Risposta = risposta
        Me.Testo = testo
        AddHandler _timer.Tick, AddressOf Rispondi
        _timer.Start()
    End Sub

    Private Sub Rispondi(sender As Object, e As EventArgs)
        For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Testi.Add(If(campo Is Nothing, f.Text, CStr(campo.GetValue(f))))
                f.DialogResult = Risposta
                f.Close()
            ElseIf f.Modal AndAlso f.GetType() Is GetType(Windows.Forms.Form) AndAlso f.Controls.OfType(Of Windows.Forms.TextBox).Any() Then
                Testi.Add(f.Text)
                f.Controls.OfType(Of Windows.Forms.TextBox).First().Text = Testo
                f.DialogResult = Windows.Forms.DialogResult.OK
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>True when a message that contains the given words was shown.</summary>
    Public Function Contiene(parole As String) As Boolean
        Return Testi.Any(Function(t) t.IndexOf(parole, StringComparison.OrdinalIgnoreCase) >= 0)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
