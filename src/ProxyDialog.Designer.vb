<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProxyDialog
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProxyDialog))
        Me.radioUseDefault = New System.Windows.Forms.RadioButton()
        Me.BtnValidProxyForm = New System.Windows.Forms.Button()
        Me.radioUseCustomProxy = New System.Windows.Forms.RadioButton()
        Me.txtProxyAdress = New System.Windows.Forms.TextBox()
        Me.txtProxyPort = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckProxyNeedAuth = New System.Windows.Forms.CheckBox()
        Me.lblDebug = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'radioUseDefault
        '
        resources.ApplyResources(Me.radioUseDefault, "radioUseDefault")
        Me.radioUseDefault.Name = "radioUseDefault"
        Me.radioUseDefault.TabStop = True
        Me.radioUseDefault.UseVisualStyleBackColor = True
        '
        'BtnValidProxyForm
        '
        resources.ApplyResources(Me.BtnValidProxyForm, "BtnValidProxyForm")
        Me.BtnValidProxyForm.Name = "BtnValidProxyForm"
        Me.BtnValidProxyForm.UseVisualStyleBackColor = True
        '
        'radioUseCustomProxy
        '
        resources.ApplyResources(Me.radioUseCustomProxy, "radioUseCustomProxy")
        Me.radioUseCustomProxy.Name = "radioUseCustomProxy"
        Me.radioUseCustomProxy.TabStop = True
        Me.radioUseCustomProxy.UseVisualStyleBackColor = True
        '
        'txtProxyAdress
        '
        resources.ApplyResources(Me.txtProxyAdress, "txtProxyAdress")
        Me.txtProxyAdress.Name = "txtProxyAdress"
        '
        'txtProxyPort
        '
        resources.ApplyResources(Me.txtProxyPort, "txtProxyPort")
        Me.txtProxyPort.Name = "txtProxyPort"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CheckProxyNeedAuth
        '
        resources.ApplyResources(Me.CheckProxyNeedAuth, "CheckProxyNeedAuth")
        Me.CheckProxyNeedAuth.Name = "CheckProxyNeedAuth"
        Me.CheckProxyNeedAuth.UseVisualStyleBackColor = True
        '
        'lblDebug
        '
        resources.ApplyResources(Me.lblDebug, "lblDebug")
        Me.lblDebug.Name = "lblDebug"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Lorlevo.My.Resources.Resources.DrakProxy
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ProxyDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblDebug)
        Me.Controls.Add(Me.CheckProxyNeedAuth)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtProxyPort)
        Me.Controls.Add(Me.txtProxyAdress)
        Me.Controls.Add(Me.radioUseCustomProxy)
        Me.Controls.Add(Me.BtnValidProxyForm)
        Me.Controls.Add(Me.radioUseDefault)
        Me.Name = "ProxyDialog"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radioUseDefault As System.Windows.Forms.RadioButton
    Friend WithEvents BtnValidProxyForm As System.Windows.Forms.Button
    Friend WithEvents radioUseCustomProxy As System.Windows.Forms.RadioButton
    Friend WithEvents txtProxyAdress As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckProxyNeedAuth As System.Windows.Forms.CheckBox
    Friend WithEvents lblDebug As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
