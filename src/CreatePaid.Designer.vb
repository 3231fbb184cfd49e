<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreatePaid
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreatePaid))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblFeedback = New System.Windows.Forms.Label()
        Me.btnCreateacc = New System.Windows.Forms.Button()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.txtPassVerif = New System.Windows.Forms.TextBox()
        Me.lblusernameNo = New System.Windows.Forms.Label()
        Me.lblpassno = New System.Windows.Forms.Label()
        Me.lblpassverifno = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.lblFeedback)
        Me.GroupBox1.Controls.Add(Me.btnCreateacc)
        Me.GroupBox1.Controls.Add(Me.txtUsername)
        Me.GroupBox1.Controls.Add(Me.txtPass)
        Me.GroupBox1.Controls.Add(Me.txtPassVerif)
        Me.GroupBox1.Controls.Add(Me.lblusernameNo)
        Me.GroupBox1.Controls.Add(Me.lblpassno)
        Me.GroupBox1.Controls.Add(Me.lblpassverifno)
        Me.ErrorProvider1.SetError(Me.GroupBox1, resources.GetString("GroupBox1.Error"))
        Me.GroupBox1.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.GroupBox1, CType(resources.GetObject("GroupBox1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.GroupBox1, CType(resources.GetObject("GroupBox1.IconPadding"), Integer))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.AccessibleDescription = Nothing
        Me.Button1.AccessibleName = Nothing
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackgroundImage = Nothing
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ErrorProvider1.SetError(Me.Button1, resources.GetString("Button1.Error"))
        Me.Button1.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.Button1, CType(resources.GetObject("Button1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Button1, CType(resources.GetObject("Button1.IconPadding"), Integer))
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.AccessibleDescription = Nothing
        Me.PictureBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.PictureBox3, resources.GetString("PictureBox3.Error"))
        Me.PictureBox3.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.PictureBox3, CType(resources.GetObject("PictureBox3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.PictureBox3, CType(resources.GetObject("PictureBox3.IconPadding"), Integer))
        Me.PictureBox3.Image = My.Resources.Resources.DrakErrorMini
        Me.PictureBox3.ImageLocation = Nothing
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'lblFeedback
        '
        Me.lblFeedback.AccessibleDescription = Nothing
        Me.lblFeedback.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFeedback, "lblFeedback")
        Me.ErrorProvider1.SetError(Me.lblFeedback, resources.GetString("lblFeedback.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblFeedback, CType(resources.GetObject("lblFeedback.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblFeedback, CType(resources.GetObject("lblFeedback.IconPadding"), Integer))
        Me.lblFeedback.Name = "lblFeedback"
        '
        'btnCreateacc
        '
        Me.btnCreateacc.AccessibleDescription = Nothing
        Me.btnCreateacc.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCreateacc, "btnCreateacc")
        Me.btnCreateacc.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.btnCreateacc, resources.GetString("btnCreateacc.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.btnCreateacc, CType(resources.GetObject("btnCreateacc.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.btnCreateacc, CType(resources.GetObject("btnCreateacc.IconPadding"), Integer))
        Me.btnCreateacc.Image = My.Resources.Resources.DrakProxyMini
        Me.btnCreateacc.Name = "btnCreateacc"
        Me.btnCreateacc.UseVisualStyleBackColor = True
        '
        'txtUsername
        '
        Me.txtUsername.AccessibleDescription = Nothing
        Me.txtUsername.AccessibleName = Nothing
        resources.ApplyResources(Me.txtUsername, "txtUsername")
        Me.txtUsername.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.txtUsername, resources.GetString("txtUsername.Error"))
        Me.txtUsername.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.txtUsername, CType(resources.GetObject("txtUsername.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtUsername, CType(resources.GetObject("txtUsername.IconPadding"), Integer))
        Me.txtUsername.Name = "txtUsername"
        '
        'txtPass
        '
        Me.txtPass.AccessibleDescription = Nothing
        Me.txtPass.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPass, "txtPass")
        Me.txtPass.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.txtPass, resources.GetString("txtPass.Error"))
        Me.txtPass.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.txtPass, CType(resources.GetObject("txtPass.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtPass, CType(resources.GetObject("txtPass.IconPadding"), Integer))
        Me.txtPass.Name = "txtPass"
        Me.txtPass.UseSystemPasswordChar = True
        '
        'txtPassVerif
        '
        Me.txtPassVerif.AccessibleDescription = Nothing
        Me.txtPassVerif.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPassVerif, "txtPassVerif")
        Me.txtPassVerif.BackgroundImage = Nothing
        Me.ErrorProvider1.SetError(Me.txtPassVerif, resources.GetString("txtPassVerif.Error"))
        Me.txtPassVerif.Font = Nothing
        Me.ErrorProvider1.SetIconAlignment(Me.txtPassVerif, CType(resources.GetObject("txtPassVerif.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.txtPassVerif, CType(resources.GetObject("txtPassVerif.IconPadding"), Integer))
        Me.txtPassVerif.Name = "txtPassVerif"
        Me.txtPassVerif.UseSystemPasswordChar = True
        '
        'lblusernameNo
        '
        Me.lblusernameNo.AccessibleDescription = Nothing
        Me.lblusernameNo.AccessibleName = Nothing
        resources.ApplyResources(Me.lblusernameNo, "lblusernameNo")
        Me.ErrorProvider1.SetError(Me.lblusernameNo, resources.GetString("lblusernameNo.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblusernameNo, CType(resources.GetObject("lblusernameNo.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblusernameNo, CType(resources.GetObject("lblusernameNo.IconPadding"), Integer))
        Me.lblusernameNo.Name = "lblusernameNo"
        '
        'lblpassno
        '
        Me.lblpassno.AccessibleDescription = Nothing
        Me.lblpassno.AccessibleName = Nothing
        resources.ApplyResources(Me.lblpassno, "lblpassno")
        Me.ErrorProvider1.SetError(Me.lblpassno, resources.GetString("lblpassno.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblpassno, CType(resources.GetObject("lblpassno.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblpassno, CType(resources.GetObject("lblpassno.IconPadding"), Integer))
        Me.lblpassno.Name = "lblpassno"
        '
        'lblpassverifno
        '
        Me.lblpassverifno.AccessibleDescription = Nothing
        Me.lblpassverifno.AccessibleName = Nothing
        resources.ApplyResources(Me.lblpassverifno, "lblpassverifno")
        Me.ErrorProvider1.SetError(Me.lblpassverifno, resources.GetString("lblpassverifno.Error"))
        Me.ErrorProvider1.SetIconAlignment(Me.lblpassverifno, CType(resources.GetObject("lblpassverifno.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.lblpassverifno, CType(resources.GetObject("lblpassverifno.IconPadding"), Integer))
        Me.lblpassverifno.Name = "lblpassverifno"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider1, "ErrorProvider1")
        '
        'CreatePaid
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.btndrakpay
        Me.CancelButton = Me.Button1
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "CreatePaid"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblFeedback As System.Windows.Forms.Label
    Friend WithEvents btnCreateacc As System.Windows.Forms.Button
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents txtPassVerif As System.Windows.Forms.TextBox
    Friend WithEvents lblusernameNo As System.Windows.Forms.Label
    Friend WithEvents lblpassno As System.Windows.Forms.Label
    Friend WithEvents lblpassverifno As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
