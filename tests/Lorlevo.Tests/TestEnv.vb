Imports System.Reflection

<Assembly: DisposeForms>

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
    Public Sub Handle(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod(handler, Members).Invoke(target, New Object() {Nothing, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' Runs an action and clicks OK on each message box it shows, as a user would; returns their
    ''' texts.
    ''' </summary>
    Public Function AnswerMessageBoxes(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim done As Boolean = False
        Dim answerer As New Threading.Thread(
            Sub()
                While Not done
                    For Each box In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToArray()
                        texts.Add(CStr(Field(box, "msgbox_text")))
                        box.Invoke(Sub() box.Close())
                    Next
                    Threading.Thread.Sleep(100)
                End While
            End Sub)
        answerer.Start()
        Try
            action()
        Finally
            done = True
            answerer.Join()
        End Try
        Return texts
    End Function

    ''' <summary>The program's default form instances (My.Forms) of this thread.</summary>
    Public Function MyForms() As Object
        Return GetType(Utils).Assembly.GetType("Lorlevo.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
    End Function

    ''' <summary>The program's default instance of a form for this thread; with fresh, a new one.</summary>
    Public Function DefaultForm(ByVal name As String, Optional ByVal fresh As Boolean = False) As Object
        Dim forms = MyForms()
        If fresh AndAlso Field(forms, "m_" & name) IsNot Nothing Then forms.GetType().GetProperty(name).SetValue(forms, Nothing)
        Return forms.GetType().GetProperty(name).GetValue(forms)
    End Function

    ''' <summary>Waits until the condition holds, for at most some seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer)
        Dim clock = Diagnostics.Stopwatch.StartNew()
        While Not condition() AndAlso clock.Elapsed.TotalSeconds < seconds
            Threading.Thread.Sleep(200)
        End While
    End Sub

    ''' <summary>A text of the program's string table in the current UI culture.</summary>
    Public Function Text(ByVal key As String) As String
        Return New Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Utils).Assembly).GetString(key)
    End Function

    ''' <summary>A setting of the program's GlobalStrings, such as the daemon's address.</summary>
    Public Function Setting(ByVal key As String) As String
        Return New Resources.ResourceManager("Lorlevo.GlobalStrings", GetType(Utils).Assembly).GetString(key)
    End Function

    ''' <summary>A user name that no other test uses.</summary>
    Public Function NewUser() As String
        Return "u" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ''' <summary>A new trial account on the daemon stand-in, with the password "secret1".</summary>
    Public Function NewAccount() As String
        Dim user = NewUser()
        Assert.Equal("yes", New AccountHelper().CreateAccount(user, "secret1"))
        Return user
    End Function
End Module

''' <summary>
''' Disposes after each test the default forms that its thread made, so that no tray icon
''' outlives its test: one left to the finalizer at exit makes Mono's WinForms fail.
''' </summary>
Public Class DisposeFormsAttribute
    Inherits Xunit.Sdk.BeforeAfterTestAttribute
    Private Forms As Object

    Public Overrides Sub Before(ByVal methodUnderTest As MethodInfo)
        Forms = MyForms()
    End Sub

    Public Overrides Sub After(ByVal methodUnderTest As MethodInfo)
        For Each form In Forms.GetType().GetProperties().Where(Function(p) Field(Forms, "m_" & p.Name) IsNot Nothing)
            ' Mono keeps the tray icon out of the form's components (see MyApplication).
            If form.Name = "Main" Then Field(Field(Forms, "m_Main"), "MyNotifyIcon").Dispose()
            form.SetValue(Forms, Nothing)
        Next
    End Sub
End Class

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
                Using c As New Net.Sockets.TcpClient(Setting("SRVDrkDaemonIP"), CInt(Setting("SRVDrkDaemonPort")))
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

    ''' <summary>Stops the daemon for some seconds, as a daemon that answers slowly.</summary>
    Public Sub Pause(ByVal seconds As Integer)
        Process.Start("kill", "-STOP " & Proc.Id).WaitForExit()
        Threading.ThreadPool.QueueUserWorkItem(Sub()
                                                   Threading.Thread.Sleep(seconds * 1000)
                                                   Process.Start("kill", "-CONT " & Proc.Id).WaitForExit()
                                               End Sub)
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
