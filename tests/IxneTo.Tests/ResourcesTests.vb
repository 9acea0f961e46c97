Imports System.Reflection
Imports System.Resources
Imports System.Windows.Forms

''' <summary>
''' My.Resources and the forms' .resx files: every name the code reads is embedded under the name
''' its ResourceManager looks for, with a value of the type the code casts it to.
''' </summary>
<Collection("Programma")>
Public Class ResourcesTests

    ''' <summary>
    ''' A missing .resources, a missing entry read by GetObject or GetString, or an entry of the
    ''' wrong type, as InitializeComponent meets it.
    ''' </summary>
    Private Shared Function ErroreDiRisorsa(ex As Exception) As Boolean
        Dim e = ex
        While e IsNot Nothing
            If TypeOf e Is MissingManifestResourceException Then Return True
            If e.InnerException Is Nothing Then Exit While
            e = e.InnerException
        End While
        If Not (TypeOf e Is InvalidCastException OrElse TypeOf e Is ArgumentNullException) Then Return False
        Dim primo = New Diagnostics.StackTrace(e).GetFrames().
            Select(Function(f) f.GetMethod()).
            FirstOrDefault(Function(m) m IsNot Nothing AndAlso m.DeclaringType IsNot Nothing AndAlso m.DeclaringType.Assembly Is GetType(Home).Assembly)
        Return primo IsNot Nothing AndAlso primo.Name = "InitializeComponent"
    End Function

    ''' <summary>True when InitializeComponent makes a ComponentResourceManager (newobj on its constructor).</summary>
    Private Shared Function UsaRisorse(t As Type) As Boolean
        Dim il = t.GetMethod("InitializeComponent", BindingFlags.Instance Or BindingFlags.NonPublic)?.GetMethodBody()?.GetILAsByteArray()
        If il Is Nothing Then Return False
        For i = 0 To il.Length - 5
            If il(i) <> &H73 Then Continue For
            Try
                If t.Module.ResolveMethod(BitConverter.ToInt32(il, i + 1)).DeclaringType Is GetType(System.ComponentModel.ComponentResourceManager) Then Return True
            Catch ex As ArgumentException
            End Try
        Next
        Return False
    End Function

    <Fact>
    Public Sub OgniFormSiCreaConLeSueRisorse()
        TestDb.Apri()
        Dim errori As New List(Of String)
        ' A message box opened while a form is built is closed, so the run never waits on it.
        Dim chiudi As New Timer With {.Interval = 200}
        AddHandler chiudi.Tick, Sub()
                                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                        f.Close()
                                    Next
                                End Sub
        chiudi.Start()
        For Each t In GetType(Home).Assembly.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract AndAlso x.GetConstructor(Type.EmptyTypes) IsNot Nothing)
            ' ApplyResources alone passes over a missing .resources without a word, so it is looked up.
            If UsaRisorse(t) AndAlso New System.ComponentModel.ComponentResourceManager(t).GetResourceSet(Globalization.CultureInfo.InvariantCulture, True, False) Is Nothing Then
                errori.Add(t.Name & ": " & t.FullName & ".resources")
            End If
            Try
                CType(Activator.CreateInstance(t), Form).Dispose()
            Catch ex As Exception
                If ErroreDiRisorsa(ex) Then errori.Add(t.Name & ": " & ex.GetBaseException().Message)
            End Try
        Next
        chiudi.Dispose()
        Assert.Empty(errori)
    End Sub

    <Fact>
    Public Sub OgniNomeDiMyResourcesHaUnValore()
        Dim vuoti As New List(Of String)
        For Each p In GetType(Global.IxneTo.My.Resources.Resources).GetProperties(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
            If p.Name = "ResourceManager" OrElse p.Name = "Culture" Then Continue For
            Dim v = p.GetValue(Nothing)
            Dim s = TryCast(v, String)
            If v Is Nothing OrElse (s IsNot Nothing AndAlso s.Length = 0) OrElse (TypeOf v Is Drawing.Image AndAlso CType(v, Drawing.Image).Width = 0) Then
                vuoti.Add(p.Name)
            ElseIf s IsNot Nothing Then
                ' The one text used with String.Format takes a single argument.
                Try
                    String.Format(s, "x")
                Catch ex As FormatException
                    vuoti.Add(p.Name)
                End Try
            End If
        Next
        Assert.Empty(vuoti)
        Assert.Contains("x", String.Format(Global.IxneTo.My.Resources.Resources.ricercaprodotto_18, "x"))
    End Sub

End Class
