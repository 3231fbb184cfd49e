' Recovers an account name from a recovery file the user picks. The file is copied to a fixed path
' under DATA\App\bin. A worker thread reads that copy, passes its contents to
' RecoveryHelper.RecoveryUsername and stores the answer in resp. The UI thread polls resp until it
' gets an answer or times out. On success it hands the username to Recovery_NewPass, deletes the
' copy and opens that form; otherwise it shows a failure message.
Imports Lorlevo.Utils

Public Class Recovery
    Private LocRM As New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    Sub New()
        MyBase.New()
        Dim frmLang As String
        Dim util As New Utils
        frmLang = util.ReadLanguage()

        If frmLang = "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            InitializeComponent()
        Else
            Select Case frmLang
                Case "fr"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("fr-Fr")
                Case "en"
                    System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
            End Select
            InitializeComponent()
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs only when the user confirms a file. The text box only shows the path, because
    ''' btnSend_Click reads OpenFileDialog1.FileName directly.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        txtFileDiag.Text = OpenFileDialog1.FileName
        btnSend.Focus()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim rec As New RecoveryHelper
        Dim t As System.Threading.Thread
        Dim count As Integer

        ' The designer sets FileName to "Lorlevo_Recovery.drak" (21 characters), so this check
        ' passes even before the user browses. A missing file then fails in File.Copy and lands in
        ' the Catch.
        If OpenFileDialog1.FileName.Length > 5 Then
            Try
                Cursor.Current = Cursors.WaitCursor
                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Value = 10
                ' Overwrites any earlier copy. ReadRecovery reads this fixed path, so the copy has
                ' to finish before the worker starts.
                System.IO.File.Copy(OpenFileDialog1.FileName, Application.StartupPath & "\DATA\App\bin\recovery.drak", True)
                ToolStripProgressBar1.Value = 30
                count = 0
                ' startRecovery runs on this thread and writes resp. LoadingInfos is set to True
                ' before Start so that the polling loop below runs at least once.
                t = New System.Threading.Thread(AddressOf startRecovery)
                LoadingInfos = True
                t.Start()
                ' The worker signals by setting resp, and an empty resp means no answer yet. At
                ' 500 ms per pass, the check count > 60 gives up after about 30 seconds. The
                ' window's messages are handled between passes, so it still paints.
                While LoadingInfos = True
                    ' Once resp is set, the next pass clears LoadingInfos but still sleeps 500 ms.
                    ' For example, an answer arriving just after a check is seen up to about one
                    ' second later.
                    If count > 60 Then
                        LoadingInfos = False
                    ElseIf resp <> "" Then
                        LoadingInfos = False
                    End If
                    System.Threading.Thread.Sleep(500)
                    Application.DoEvents()
                    count += 1
                End While
                ' A NODATA answer is handled like a timeout, and both show strUnableToRecovery.
                If (resp <> "" And resp <> "NODATA") Then ' Got it 
                    ' The username is set before Show, so the new-password form already has it
                    ' when it opens.
                    Recovery_NewPass.username = resp
                    ToolStripProgressBar1.Value = 100
                    System.Threading.Thread.Sleep(1000)
                    System.IO.File.Delete(Application.StartupPath & "\DATA\App\bin\recovery.drak")
                    Me.Close()

                    Recovery_NewPass.Show()
                Else
                    Me.Close()

                    MsgBox(LocRM.GetString("strUnableToRecovery"))
                End If
                t.Abort()
            Catch
                ToolStripProgressBar1.Value = 0
                ToolStripProgressBar1.Visible = False
                MsgBox(LocRM.GetString("strSpecifyValidFile"))
            End Try
        Else
            ToolStripProgressBar1.Value = 0
            ToolStripProgressBar1.Visible = False
            MsgBox(LocRM.GetString("strSpecifyNeedFile"))
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Function ReadRecovery() As String
        Dim rd As New RecoveryHelper
        ReadRecovery = rd.ReadDrakFile(Application.StartupPath & "\DATA\App\bin\recovery.drak")
    End Function

    Private Sub txtFileDiag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileDiag.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shared by the UI thread and the worker. An empty resp means no answer yet, and LoadingInfos
    ''' keeps the polling loop running.
    ''' </summary>
    Dim resp As String = ""
    Dim LoadingInfos As Boolean
    Private Sub Recovery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripProgressBar1.Visible = False
        ' Sets up the file dialog on each load, with a localized title and filter and only one
        ' file allowed.
        OpenFileDialog1.DefaultExt = "drak"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Title = LocRM.GetString("strDrkRecov")
        OpenFileDialog1.Filter = LocRM.GetString("strDialogFilter")
        btnBrowse.Focus()
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It reads the copied file through ReadRecovery and stores the
    ''' result of RecoveryUsername in resp for the polling loop.
    ''' </summary>
    Private Sub startRecovery()
        Dim recv As New RecoveryHelper
        resp = recv.RecoveryUsername(ReadRecovery)
    End Sub

End Class
