Imports System.Reflection

''' <summary>
''' What the tests share: the client's settings file beside the test run, and the forms' own
''' controls and handlers, which the program keeps Friend or Private.
''' </summary>
Public Module TestEnv
    Public ReadOnly BinDir As String = Path.Combine(Windows.Forms.Application.StartupPath, "DATA", "App", "bin")
    Public ReadOnly ConfFile As String = Path.Combine(BinDir, "Lorlevo_client.conf")
    Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>Writes the settings file afresh, each line encoded as the program encodes it.</summary>
    Public Sub ResetSettings(ByVal ParamArray lines() As String)
        Dim u As New Utils
        File.WriteAllLines(ConfFile, lines.Select(Function(l) u.Crypt(l)).ToArray())
    End Sub

    ''' <summary>A form's control (WithEvents controls are properties) or field.</summary>
    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim prop = target.GetType().GetProperty(name, Members)
        If prop IsNot Nothing Then Return prop.GetValue(target)
        Return target.GetType().GetField(name, Members).GetValue(target)
    End Function

    ''' <summary>Raises a form's event handler as the control would, with no sender.</summary>
    Public Sub Handle(ByVal target As Object, ByVal handler As String)
        target.GetType().GetMethod(handler, Members).Invoke(target, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>The program's default instance of a form (My.Forms) for this thread.</summary>
    Public Function DefaultForm(ByVal name As String) As Object
        Dim forms = GetType(Utils).Assembly.GetType("Lorlevo.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Return forms.GetType().GetProperty(name).GetValue(forms)
    End Function

    ''' <summary>A text of the program's string table in the current UI culture.</summary>
    Public Function Text(ByVal key As String) As String
        Return New Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Utils).Assembly).GetString(key)
    End Function

    ''' <summary>A user name that no other test uses.</summary>
    Public Function NewUser() As String
        Return "u" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function
End Module

''' <summary>
''' The daemon stand-in, started from the test output folder on a fresh data folder for the tests
''' of the "daemon" collection, and stopped after them.
''' </summary>
Public Class DaemonFixture
    Implements IDisposable
    Public ReadOnly DataDir As String = Path.Combine(Path.GetTempPath(), "lorlevo-daemon-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Proc As Process

    Public Sub New()
        Dim exe As String = Path.Combine(Windows.Forms.Application.StartupPath, "LorlevoDaemon.exe")
        Proc = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & DataDir & """") With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", 3000)
                    Return
                End Using
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>Rewrites one account's field in the daemon's accounts file (see stubs/daemon).</summary>
    Public Sub SetAccountField(ByVal user As String, ByVal index As Integer, ByVal value As String)
        Dim file = Path.Combine(DataDir, "accounts.txt")
        Dim lines = IO.File.ReadAllLines(file).Select(Function(l)
                                                          Dim f = l.Split("|"c)
                                                          If f.Length > index AndAlso f(1) = user Then f(index) = value
                                                          Return String.Join("|", f)
                                                      End Function).ToArray()
        IO.File.WriteAllLines(file, lines)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Proc.Kill()
        Proc.WaitForExit()
    End Sub
End Class

<CollectionDefinition("daemon")>
Public Class DaemonCollection
    Implements ICollectionFixture(Of DaemonFixture)
End Class
