<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlPanel
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlPanel))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnExitApp = New System.Windows.Forms.Button
        Me.BtnBuyHome = New System.Windows.Forms.Button
        Me.btnLogout = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lblUsername = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblExpDateAcc = New System.Windows.Forms.Label
        Me.lblAccType = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Network = New System.Windows.Forms.GroupBox
        Me.MirandaBtn = New System.Windows.Forms.Button
        Me.lblMainStatus = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.openBrowserBtn = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblSecured = New System.Windows.Forms.Label
        Me.lblInternetStatus = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblVPnConn = New System.Windows.Forms.Label
        Me.btnLaunch = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.lblNoNewTrial = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.loginBtn = New System.Windows.Forms.Button
        Me.trialBtn = New System.Windows.Forms.Button
        Me.buyBtn = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.CheckProxyNeedAuth = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtProxyPort = New System.Windows.Forms.TextBox
        Me.txtProxyAdress = New System.Windows.Forms.TextBox
        Me.radioUseCustomProxy = New System.Windows.Forms.RadioButton
        Me.radioUseDefault = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.lblred = New System.Windows.Forms.Label
        Me.lblLang = New System.Windows.Forms.Label
        Me.LangSelect = New System.Windows.Forms.ComboBox
        Me.CheckAutoConnect = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblAccExpDate = New System.Windows.Forms.Label
        Me.lblAccAccountStatus = New System.Windows.Forms.Label
        Me.lblAccAccountType = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblAccCreationDate = New System.Windows.Forms.Label
        Me.lblAccUsername = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFileDiag = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.btnCopy = New System.Windows.Forms.Button
        Me.UniqueID = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LblServerVersion = New System.Windows.Forms.Label
        Me.lblCurrentVersion = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Network.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.BackgroundImage = My.Resources.Resources.drakuserbackground
        Me.TabPage1.Controls.Add(Me.btnExitApp)
        Me.TabPage1.Controls.Add(Me.BtnBuyHome)
        Me.TabPage1.Controls.Add(Me.btnLogout)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.lblUsername)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Network)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.ToolTipText = My.Resources.WinFormStrings.h
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnExitApp
        '
        resources.ApplyResources(Me.btnExitApp, "btnExitApp")
        Me.btnExitApp.ImageKey = My.Resources.WinFormStrings.h
        Me.btnExitApp.Name = "btnExitApp"
        Me.btnExitApp.UseVisualStyleBackColor = True
        '
        'BtnBuyHome
        '
        resources.ApplyResources(Me.BtnBuyHome, "BtnBuyHome")
        Me.BtnBuyHome.BackColor = System.Drawing.Color.White
        Me.BtnBuyHome.ForeColor = System.Drawing.Color.Black
        Me.BtnBuyHome.ImageKey = My.Resources.WinFormStrings.h
        Me.BtnBuyHome.Name = "BtnBuyHome"
        Me.BtnBuyHome.UseVisualStyleBackColor = False
        '
        'btnLogout
        '
        resources.ApplyResources(Me.btnLogout, "btnLogout")
        Me.btnLogout.ImageKey = My.Resources.WinFormStrings.h
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Image = My.Resources.Resources.DrakLogoClient
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'lblUsername
        '
        resources.ApplyResources(Me.lblUsername, "lblUsername")
        Me.lblUsername.ImageKey = My.Resources.WinFormStrings.h
        Me.lblUsername.Name = "lblUsername"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ImageKey = My.Resources.WinFormStrings.h
        Me.Label7.Name = "Label7"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.lblExpDateAcc)
        Me.GroupBox3.Controls.Add(Me.lblAccType)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lblExpDateAcc
        '
        resources.ApplyResources(Me.lblExpDateAcc, "lblExpDateAcc")
        Me.lblExpDateAcc.ImageKey = My.Resources.WinFormStrings.h
        Me.lblExpDateAcc.Name = "lblExpDateAcc"
        '
        'lblAccType
        '
        resources.ApplyResources(Me.lblAccType, "lblAccType")
        Me.lblAccType.ImageKey = My.Resources.WinFormStrings.h
        Me.lblAccType.Name = "lblAccType"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ImageKey = My.Resources.WinFormStrings.h
        Me.Label8.Name = "Label8"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ImageKey = My.Resources.WinFormStrings.h
        Me.Label16.Name = "Label16"
        '
        'Network
        '
        resources.ApplyResources(Me.Network, "Network")
        Me.Network.Controls.Add(Me.MirandaBtn)
        Me.Network.Controls.Add(Me.lblMainStatus)
        Me.Network.Controls.Add(Me.PictureBox1)
        Me.Network.Controls.Add(Me.openBrowserBtn)
        Me.Network.Controls.Add(Me.Label13)
        Me.Network.Controls.Add(Me.lblSecured)
        Me.Network.Controls.Add(Me.lblInternetStatus)
        Me.Network.Controls.Add(Me.Label17)
        Me.Network.Controls.Add(Me.lblVPnConn)
        Me.Network.Controls.Add(Me.btnLaunch)
        Me.Network.Controls.Add(Me.Label15)
        Me.Network.Name = "Network"
        Me.Network.TabStop = False
        '
        'MirandaBtn
        '
        resources.ApplyResources(Me.MirandaBtn, "MirandaBtn")
        Me.MirandaBtn.BackColor = System.Drawing.Color.White
        Me.MirandaBtn.BackgroundImage = My.Resources.Resources.drakuserbackground
        Me.MirandaBtn.Image = My.Resources.Resources.drkmiranda
        Me.MirandaBtn.ImageKey = My.Resources.WinFormStrings.h
        Me.MirandaBtn.Name = "MirandaBtn"
        Me.MirandaBtn.UseVisualStyleBackColor = False
        '
        'lblMainStatus
        '
        resources.ApplyResources(Me.lblMainStatus, "lblMainStatus")
        Me.lblMainStatus.ImageKey = My.Resources.WinFormStrings.h
        Me.lblMainStatus.Name = "lblMainStatus"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'openBrowserBtn
        '
        resources.ApplyResources(Me.openBrowserBtn, "openBrowserBtn")
        Me.openBrowserBtn.BackColor = System.Drawing.Color.White
        Me.openBrowserBtn.BackgroundImage = My.Resources.Resources.drakuserbackground
        Me.openBrowserBtn.Image = My.Resources.Resources.drkicew
        Me.openBrowserBtn.ImageKey = My.Resources.WinFormStrings.h
        Me.openBrowserBtn.Name = "openBrowserBtn"
        Me.openBrowserBtn.UseVisualStyleBackColor = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ImageKey = My.Resources.WinFormStrings.h
        Me.Label13.Name = "Label13"
        '
        'lblSecured
        '
        resources.ApplyResources(Me.lblSecured, "lblSecured")
        Me.lblSecured.ImageKey = My.Resources.WinFormStrings.h
        Me.lblSecured.Name = "lblSecured"
        '
        'lblInternetStatus
        '
        resources.ApplyResources(Me.lblInternetStatus, "lblInternetStatus")
        Me.lblInternetStatus.ImageKey = My.Resources.WinFormStrings.h
        Me.lblInternetStatus.Name = "lblInternetStatus"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ImageKey = My.Resources.WinFormStrings.h
        Me.Label17.Name = "Label17"
        '
        'lblVPnConn
        '
        resources.ApplyResources(Me.lblVPnConn, "lblVPnConn")
        Me.lblVPnConn.ImageKey = My.Resources.WinFormStrings.h
        Me.lblVPnConn.Name = "lblVPnConn"
        '
        'btnLaunch
        '
        resources.ApplyResources(Me.btnLaunch, "btnLaunch")
        Me.btnLaunch.BackColor = System.Drawing.Color.White
        Me.btnLaunch.BackgroundImage = My.Resources.Resources.drakuserbackground
        Me.btnLaunch.Image = My.Resources.Resources.DrakStartMini
        Me.btnLaunch.ImageKey = My.Resources.WinFormStrings.h
        Me.btnLaunch.Name = "btnLaunch"
        Me.btnLaunch.UseVisualStyleBackColor = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ImageKey = My.Resources.WinFormStrings.h
        Me.Label15.Name = "Label15"
        '
        'TabPage6
        '
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.BackgroundImage = My.Resources.Resources.drakuserbackground
        Me.TabPage6.Controls.Add(Me.lblNoNewTrial)
        Me.TabPage6.Controls.Add(Me.PictureBox5)
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.loginBtn)
        Me.TabPage6.Controls.Add(Me.trialBtn)
        Me.TabPage6.Controls.Add(Me.buyBtn)
        Me.TabPage6.Controls.Add(Me.Label10)
        Me.TabPage6.Controls.Add(Me.Label9)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.ToolTipText = My.Resources.WinFormStrings.h
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'lblNoNewTrial
        '
        resources.ApplyResources(Me.lblNoNewTrial, "lblNoNewTrial")
        Me.lblNoNewTrial.ForeColor = System.Drawing.Color.Red
        Me.lblNoNewTrial.ImageKey = My.Resources.WinFormStrings.h
        Me.lblNoNewTrial.Name = "lblNoNewTrial"
        '
        'PictureBox5
        '
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Image = My.Resources.Resources.DrakLogoClient
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ImageKey = My.Resources.WinFormStrings.h
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ImageKey = My.Resources.WinFormStrings.h
        Me.Label11.Name = "Label11"
        '
        'loginBtn
        '
        resources.ApplyResources(Me.loginBtn, "loginBtn")
        Me.loginBtn.BackColor = System.Drawing.Color.White
        Me.loginBtn.BackgroundImage = My.Resources.Resources.drakuserbackground
        Me.loginBtn.ForeColor = System.Drawing.Color.Black
        Me.loginBtn.Image = My.Resources.Resources.DrakKeyMini
        Me.loginBtn.ImageKey = My.Resources.WinFormStrings.h
        Me.loginBtn.Name = "loginBtn"
        Me.loginBtn.UseVisualStyleBackColor = False
        '
        'trialBtn
        '
        resources.ApplyResources(Me.trialBtn, "trialBtn")
        Me.trialBtn.BackColor = System.Drawing.Color.White
        Me.trialBtn.BackgroundImage = My.Resources.Resources.btndraktrial
        Me.trialBtn.ImageKey = My.Resources.WinFormStrings.h
        Me.trialBtn.Name = "trialBtn"
        Me.trialBtn.UseVisualStyleBackColor = False
        '
        'buyBtn
        '
        resources.ApplyResources(Me.buyBtn, "buyBtn")
        Me.buyBtn.BackColor = System.Drawing.Color.White
        Me.buyBtn.ForeColor = System.Drawing.Color.Black
        Me.buyBtn.ImageKey = My.Resources.WinFormStrings.h
        Me.buyBtn.Name = "buyBtn"
        Me.buyBtn.UseVisualStyleBackColor = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ImageKey = My.Resources.WinFormStrings.h
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ImageKey = My.Resources.WinFormStrings.h
        Me.Label9.Name = "Label9"
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.btnCancel)
        Me.TabPage2.Controls.Add(Me.btnSaveSettings)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.ToolTipText = My.Resources.WinFormStrings.h
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackgroundImage = My.Resources.Resources.DrakFiliProxy
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.CheckProxyNeedAuth)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtProxyPort)
        Me.GroupBox2.Controls.Add(Me.txtProxyAdress)
        Me.GroupBox2.Controls.Add(Me.radioUseCustomProxy)
        Me.GroupBox2.Controls.Add(Me.radioUseDefault)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.ImageKey = My.Resources.WinFormStrings.h
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'CheckProxyNeedAuth
        '
        resources.ApplyResources(Me.CheckProxyNeedAuth, "CheckProxyNeedAuth")
        Me.CheckProxyNeedAuth.ImageKey = My.Resources.WinFormStrings.h
        Me.CheckProxyNeedAuth.Name = "CheckProxyNeedAuth"
        Me.CheckProxyNeedAuth.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ImageKey = My.Resources.WinFormStrings.h
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ImageKey = My.Resources.WinFormStrings.h
        Me.Label4.Name = "Label4"
        '
        'txtProxyPort
        '
        resources.ApplyResources(Me.txtProxyPort, "txtProxyPort")
        Me.txtProxyPort.Name = "txtProxyPort"
        '
        'txtProxyAdress
        '
        resources.ApplyResources(Me.txtProxyAdress, "txtProxyAdress")
        Me.txtProxyAdress.Name = "txtProxyAdress"
        '
        'radioUseCustomProxy
        '
        resources.ApplyResources(Me.radioUseCustomProxy, "radioUseCustomProxy")
        Me.radioUseCustomProxy.ImageKey = My.Resources.WinFormStrings.h
        Me.radioUseCustomProxy.Name = "radioUseCustomProxy"
        Me.radioUseCustomProxy.TabStop = True
        Me.radioUseCustomProxy.UseVisualStyleBackColor = True
        '
        'radioUseDefault
        '
        resources.ApplyResources(Me.radioUseDefault, "radioUseDefault")
        Me.radioUseDefault.ImageKey = My.Resources.WinFormStrings.h
        Me.radioUseDefault.Name = "radioUseDefault"
        Me.radioUseDefault.TabStop = True
        Me.radioUseDefault.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ImageKey = My.Resources.WinFormStrings.h
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.PictureBox9)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.lblred)
        Me.GroupBox1.Controls.Add(Me.lblLang)
        Me.GroupBox1.Controls.Add(Me.LangSelect)
        Me.GroupBox1.Controls.Add(Me.CheckAutoConnect)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'PictureBox9
        '
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.Image = My.Resources.Resources.DrakLangChoose
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.ImageKey = My.Resources.WinFormStrings.h
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lblred
        '
        resources.ApplyResources(Me.lblred, "lblred")
        Me.lblred.ImageKey = My.Resources.WinFormStrings.h
        Me.lblred.Name = "lblred"
        '
        'lblLang
        '
        resources.ApplyResources(Me.lblLang, "lblLang")
        Me.lblLang.ImageKey = My.Resources.WinFormStrings.h
        Me.lblLang.Name = "lblLang"
        '
        'LangSelect
        '
        resources.ApplyResources(Me.LangSelect, "LangSelect")
        Me.LangSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LangSelect.FormattingEnabled = True
        Me.LangSelect.Name = "LangSelect"
        '
        'CheckAutoConnect
        '
        resources.ApplyResources(Me.CheckAutoConnect, "CheckAutoConnect")
        Me.CheckAutoConnect.ImageKey = My.Resources.WinFormStrings.h
        Me.CheckAutoConnect.Name = "CheckAutoConnect"
        Me.CheckAutoConnect.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageKey = My.Resources.WinFormStrings.h
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.btnSaveSettings.ImageKey = My.Resources.WinFormStrings.h
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.BackgroundImage = My.Resources.Resources.drakuserbackground
        Me.TabPage3.Controls.Add(Me.PictureBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.ToolTipText = My.Resources.WinFormStrings.h
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'PictureBox10
        '
        resources.ApplyResources(Me.PictureBox10, "PictureBox10")
        Me.PictureBox10.Image = My.Resources.Resources.DrakAccountCreaPng
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.TabStop = False
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.lblAccExpDate)
        Me.GroupBox5.Controls.Add(Me.lblAccAccountStatus)
        Me.GroupBox5.Controls.Add(Me.lblAccAccountType)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'lblAccExpDate
        '
        resources.ApplyResources(Me.lblAccExpDate, "lblAccExpDate")
        Me.lblAccExpDate.ImageKey = My.Resources.WinFormStrings.h
        Me.lblAccExpDate.Name = "lblAccExpDate"
        '
        'lblAccAccountStatus
        '
        resources.ApplyResources(Me.lblAccAccountStatus, "lblAccAccountStatus")
        Me.lblAccAccountStatus.ImageKey = My.Resources.WinFormStrings.h
        Me.lblAccAccountStatus.Name = "lblAccAccountStatus"
        '
        'lblAccAccountType
        '
        resources.ApplyResources(Me.lblAccAccountType, "lblAccAccountType")
        Me.lblAccAccountType.ImageKey = My.Resources.WinFormStrings.h
        Me.lblAccAccountType.Name = "lblAccAccountType"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ImageKey = My.Resources.WinFormStrings.h
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ImageKey = My.Resources.WinFormStrings.h
        Me.Label21.Name = "Label21"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ImageKey = My.Resources.WinFormStrings.h
        Me.Label20.Name = "Label20"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.lblAccCreationDate)
        Me.GroupBox4.Controls.Add(Me.lblAccUsername)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'lblAccCreationDate
        '
        resources.ApplyResources(Me.lblAccCreationDate, "lblAccCreationDate")
        Me.lblAccCreationDate.ImageKey = My.Resources.WinFormStrings.h
        Me.lblAccCreationDate.Name = "lblAccCreationDate"
        '
        'lblAccUsername
        '
        resources.ApplyResources(Me.lblAccUsername, "lblAccUsername")
        Me.lblAccUsername.ImageKey = My.Resources.WinFormStrings.h
        Me.lblAccUsername.Name = "lblAccUsername"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ImageKey = My.Resources.WinFormStrings.h
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ImageKey = My.Resources.WinFormStrings.h
        Me.Label18.Name = "Label18"
        '
        'TabPage4
        '
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.btnSend)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.ToolTipText = My.Resources.WinFormStrings.h
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Controls.Add(Me.PictureBox6)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.txtFileDiag)
        Me.GroupBox6.Controls.Add(Me.btnBrowse)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'PictureBox6
        '
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ImageKey = My.Resources.WinFormStrings.h
        Me.Label1.Name = "Label1"
        '
        'txtFileDiag
        '
        resources.ApplyResources(Me.txtFileDiag, "txtFileDiag")
        Me.txtFileDiag.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtFileDiag.Name = "txtFileDiag"
        Me.txtFileDiag.ReadOnly = True
        Me.txtFileDiag.ShortcutsEnabled = False
        Me.txtFileDiag.TabStop = False
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.ImageKey = My.Resources.WinFormStrings.h
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        resources.ApplyResources(Me.btnSend, "btnSend")
        Me.btnSend.ImageKey = My.Resources.WinFormStrings.h
        Me.btnSend.Name = "btnSend"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.ToolTipText = My.Resources.WinFormStrings.h
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Controls.Add(Me.LinkLabel2)
        Me.GroupBox7.Controls.Add(Me.PictureBox7)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.RichTextBox1)
        Me.GroupBox7.Controls.Add(Me.Button2)
        Me.GroupBox7.Controls.Add(Me.PictureBox8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'LinkLabel2
        '
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.ImageKey = My.Resources.WinFormStrings.h
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        '
        'PictureBox7
        '
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.Image = My.Resources.Resources.DrakInfosMini
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ImageKey = My.Resources.WinFormStrings.h
        Me.Label2.Name = "Label2"
        '
        'RichTextBox1
        '
        resources.ApplyResources(Me.RichTextBox1, "RichTextBox1")
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Name = "RichTextBox1"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.ImageKey = My.Resources.WinFormStrings.h
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox8
        '
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureBox8.Image = My.Resources.Resources.Certificate
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Controls.Add(Me.btnCopy)
        Me.TabPage5.Controls.Add(Me.UniqueID)
        Me.TabPage5.Controls.Add(Me.PictureBox2)
        Me.TabPage5.Controls.Add(Me.PictureBox3)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.Label6)
        Me.TabPage5.Controls.Add(Me.LinkLabel1)
        Me.TabPage5.Controls.Add(Me.LblServerVersion)
        Me.TabPage5.Controls.Add(Me.lblCurrentVersion)
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.ToolTipText = My.Resources.WinFormStrings.h
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        resources.ApplyResources(Me.btnCopy, "btnCopy")
        Me.btnCopy.ImageKey = My.Resources.WinFormStrings.h
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'UniqueID
        '
        resources.ApplyResources(Me.UniqueID, "UniqueID")
        Me.UniqueID.ImageKey = My.Resources.WinFormStrings.h
        Me.UniqueID.Name = "UniqueID"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Image = My.Resources.Resources.DrakOpenVpnLogo
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Image = My.Resources.Resources.LorlevoLargeIcon
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ImageKey = My.Resources.WinFormStrings.h
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ImageKey = My.Resources.WinFormStrings.h
        Me.Label6.Name = "Label6"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.ImageKey = My.Resources.WinFormStrings.h
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'LblServerVersion
        '
        resources.ApplyResources(Me.LblServerVersion, "LblServerVersion")
        Me.LblServerVersion.ImageKey = My.Resources.WinFormStrings.h
        Me.LblServerVersion.Name = "LblServerVersion"
        '
        'lblCurrentVersion
        '
        resources.ApplyResources(Me.lblCurrentVersion, "lblCurrentVersion")
        Me.lblCurrentVersion.ImageKey = My.Resources.WinFormStrings.h
        Me.lblCurrentVersion.Name = "lblCurrentVersion"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.WebBrowser1)
        Me.Panel1.Name = "Panel1"
        '
        'WebBrowser1
        '
        resources.ApplyResources(Me.WebBrowser1, "WebBrowser1")
        Me.WebBrowser1.AllowNavigation = False
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.CausesValidation = False
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = My.Resources.WinFormStrings.h
        Me.OpenFileDialog1.Title = My.Resources.WinFormStrings.h
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = My.Resources.WinFormStrings.h
        Me.SaveFileDialog1.Title = My.Resources.WinFormStrings.h
        '
        'ControlPanel
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "ControlPanel"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Network.ResumeLayout(False)
        Me.Network.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblLang As System.Windows.Forms.Label
    Friend WithEvents LangSelect As System.Windows.Forms.ComboBox
    Friend WithEvents CheckAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckProxyNeedAuth As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyAdress As System.Windows.Forms.TextBox
    Friend WithEvents radioUseCustomProxy As System.Windows.Forms.RadioButton
    Friend WithEvents radioUseDefault As System.Windows.Forms.RadioButton
    Friend WithEvents UniqueID As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblServerVersion As System.Windows.Forms.Label
    Friend WithEvents lblCurrentVersion As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents buyBtn As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents trialBtn As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents loginBtn As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblInternetStatus As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblVPnConn As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnLaunch As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblSecured As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Network As System.Windows.Forms.GroupBox
    Friend WithEvents lblMainStatus As System.Windows.Forms.Label
    Friend WithEvents openBrowserBtn As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblExpDateAcc As System.Windows.Forms.Label
    Friend WithEvents lblAccType As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents btnLogout As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblAccUsername As System.Windows.Forms.Label
    Friend WithEvents lblAccCreationDate As System.Windows.Forms.Label
    Friend WithEvents lblAccAccountType As System.Windows.Forms.Label
    Friend WithEvents lblAccExpDate As System.Windows.Forms.Label
    Friend WithEvents lblAccAccountStatus As System.Windows.Forms.Label
    Friend WithEvents lblred As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFileDiag As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents lblNoNewTrial As System.Windows.Forms.Label
    Friend WithEvents BtnBuyHome As System.Windows.Forms.Button
    Friend WithEvents MirandaBtn As System.Windows.Forms.Button
    Friend WithEvents btnExitApp As System.Windows.Forms.Button
End Class
