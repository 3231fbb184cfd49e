''' <summary>
''' Shows the running version, a server-reported version, a localized disclaimer and a
''' hardware-derived reference, and opens the product site from its link. Load reads ServerVersion
''' once, so the caller must set it before showing the form.
''' </summary>
Public Class AboutForm
    Private LocRM As System.Resources.ResourceManager = New System.Resources.ResourceManager("Lorlevo.WinFormStrings", GetType(Main).Assembly)
    ''' <summary>
    ''' Stays empty unless assigned before Load, leaving nothing after the colon in the label.
    ''' </summary>
    Public ServerVersion As String = ""
    
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Me.Close()
    End Sub

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyClientHelper As ClientHelper

        lblCurrentVersion.Text = LocRM.GetString("strCurrentVersion") & " : " & Application.ProductVersion
        LblServerVersion.Text = LocRM.GetString("strAvailVersion") & " : " & ServerVersion

        WebBrowser1.DocumentText = LocRM.GetString("strDisclaimer")

        ' Get the Unique Hardware Id for this machine
        MyClientHelper = New ClientHelper
        ' The reference is computed on each load from this machine's hardware via ClientHelper.
        UniqueID.Text = "Software Ref : " & MyClientHelper.GetUniqueIdentifierMD5()


        btnOk.Focus()

    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim Info As System.Diagnostics.ProcessStartInfo
        Dim Proc As System.Diagnostics.Process
        Info = New System.Diagnostics.ProcessStartInfo
        Proc = New System.Diagnostics.Process
        Info.FileName = "firefox.exe"
        Info.Arguments = "-new-tab http://www.productsite.example/"
        Proc.StartInfo = Info
        Proc.Start()
        ' Dispose frees only this Process object; the browser keeps running.
        Proc.Dispose()

    End Sub
End Class
