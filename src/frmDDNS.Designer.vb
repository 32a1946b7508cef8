<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDDNS
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _submnuProperty_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _submnuProperty_1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _submnuProperty_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnupopup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Winsock1 As AxMSWinsockLib.AxWinsock
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblMessage As System.Windows.Forms.Label
    Public WithEvents frmStatus As System.Windows.Forms.GroupBox
    Public WithEvents chkDisableService As System.Windows.Forms.CheckBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents cmdConnect As System.Windows.Forms.Button
    Public WithEvents cmdDefault As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents txtUsername As System.Windows.Forms.TextBox
    Public WithEvents txtGatewayIP As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents frameProperty As System.Windows.Forms.GroupBox
    Public WithEvents imgStatus As System.Windows.Forms.PictureBox
    Public WithEvents lblError As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblMyIP As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents submnuProperty As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDDNS))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnupopup = New System.Windows.Forms.ToolStripMenuItem
        Me._submnuProperty_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._submnuProperty_1 = New System.Windows.Forms.ToolStripSeparator
        Me._submnuProperty_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Winsock1 = New AxMSWinsockLib.AxWinsock
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.frmStatus = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.chkDisableService = New System.Windows.Forms.CheckBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.frameProperty = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmdConnect = New System.Windows.Forms.Button
        Me.cmdDefault = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtGatewayIP = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.imgStatus = New System.Windows.Forms.PictureBox
        Me.lblError = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblMyIP = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.submnuProperty = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.MainMenu1.SuspendLayout()
        CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmStatus.SuspendLayout()
        Me.frameProperty.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.submnuProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.MainMenu1.Dock = System.Windows.Forms.DockStyle.None
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnupopup})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(202, 24)
        Me.MainMenu1.TabIndex = 22
        Me.MainMenu1.Visible = False
        '
        'mnupopup
        '
        Me.mnupopup.Name = "mnupopup"
        Me.mnupopup.Size = New System.Drawing.Size(88, 20)
        Me.mnupopup.Text = "Menu Popup"
        Me.mnupopup.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._submnuProperty_0, Me._submnuProperty_1, Me._submnuProperty_3})
        Me.ContextMenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ContextMenuStrip1.Name = "mnupopup"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        Me.ContextMenuStrip1.Text = "Menu Popup"
        '
        '_submnuProperty_0
        '
        Me.submnuProperty.SetIndex(Me._submnuProperty_0, CType(0, Short))
        Me._submnuProperty_0.Name = "_submnuProperty_0"
        Me._submnuProperty_0.Size = New System.Drawing.Size(119, 22)
        Me._submnuProperty_0.Text = "Property"
        '
        '_submnuProperty_1
        '
        Me._submnuProperty_1.Name = "_submnuProperty_1"
        Me._submnuProperty_1.Size = New System.Drawing.Size(116, 6)
        '
        '_submnuProperty_3
        '
        Me.submnuProperty.SetIndex(Me._submnuProperty_3, CType(3, Short))
        Me._submnuProperty_3.Name = "_submnuProperty_3"
        Me._submnuProperty_3.Size = New System.Drawing.Size(119, 22)
        Me._submnuProperty_3.Text = "Exit"
        '
        'Winsock1
        '
        Me.Winsock1.Enabled = True
        Me.Winsock1.Location = New System.Drawing.Point(208, 177)
        Me.Winsock1.Name = "Winsock1"
        Me.Winsock1.OcxState = CType(resources.GetObject("Winsock1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Winsock1.Size = New System.Drawing.Size(28, 28)
        Me.Winsock1.TabIndex = 0
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(24, 52)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(321, 20)
        Me.Text1.TabIndex = 20
        Me.Text1.Text = "Text1"
        Me.Text1.Visible = False
        '
        'frmStatus
        '
        Me.frmStatus.BackColor = System.Drawing.Color.Transparent
        Me.frmStatus.Controls.Add(Me.Label7)
        Me.frmStatus.Controls.Add(Me.lblMessage)
        Me.frmStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmStatus.Location = New System.Drawing.Point(0, 217)
        Me.frmStatus.Name = "frmStatus"
        Me.frmStatus.Padding = New System.Windows.Forms.Padding(0)
        Me.frmStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmStatus.Size = New System.Drawing.Size(345, 25)
        Me.frmStatus.TabIndex = 17
        Me.frmStatus.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(33, 17)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Tips : "
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMessage.Location = New System.Drawing.Point(40, 8)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(297, 17)
        Me.lblMessage.TabIndex = 18
        '
        'chkDisableService
        '
        Me.chkDisableService.BackColor = System.Drawing.Color.Transparent
        Me.chkDisableService.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDisableService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisableService.Location = New System.Drawing.Point(248, 193)
        Me.chkDisableService.Name = "chkDisableService"
        Me.chkDisableService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDisableService.Size = New System.Drawing.Size(113, 17)
        Me.chkDisableService.TabIndex = 16
        Me.chkDisableService.Text = "Disable Service"
        Me.chkDisableService.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'frameProperty
        '
        Me.frameProperty.BackColor = System.Drawing.Color.Transparent
        Me.frameProperty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.frameProperty.Controls.Add(Me.PictureBox1)
        Me.frameProperty.Controls.Add(Me.cmdConnect)
        Me.frameProperty.Controls.Add(Me.cmdDefault)
        Me.frameProperty.Controls.Add(Me.cmdSave)
        Me.frameProperty.Controls.Add(Me.txtPassword)
        Me.frameProperty.Controls.Add(Me.Text1)
        Me.frameProperty.Controls.Add(Me.txtUsername)
        Me.frameProperty.Controls.Add(Me.txtGatewayIP)
        Me.frameProperty.Controls.Add(Me.Label3)
        Me.frameProperty.Controls.Add(Me.Label2)
        Me.frameProperty.Controls.Add(Me.Label1)
        Me.frameProperty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.frameProperty.ForeColor = System.Drawing.Color.DodgerBlue
        Me.frameProperty.Location = New System.Drawing.Point(0, 2)
        Me.frameProperty.Name = "frameProperty"
        Me.frameProperty.Padding = New System.Windows.Forms.Padding(0)
        Me.frameProperty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameProperty.Size = New System.Drawing.Size(345, 145)
        Me.frameProperty.TabIndex = 0
        Me.frameProperty.TabStop = False
        Me.frameProperty.Text = "Property"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo
        Me.PictureBox1.Location = New System.Drawing.Point(251, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(85, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'cmdConnect
        '
        Me.cmdConnect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmdConnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConnect.Location = New System.Drawing.Point(80, 112)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConnect.Size = New System.Drawing.Size(81, 20)
        Me.cmdConnect.TabIndex = 13
        Me.cmdConnect.Text = "Connect"
        Me.cmdConnect.UseVisualStyleBackColor = False
        '
        'cmdDefault
        '
        Me.cmdDefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefault.Location = New System.Drawing.Point(272, 96)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefault.Size = New System.Drawing.Size(57, 17)
        Me.cmdDefault.TabIndex = 8
        Me.cmdDefault.Text = "Default"
        Me.cmdDefault.UseVisualStyleBackColor = False
        Me.cmdDefault.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(192, 112)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(49, 20)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(140, 72)
        Me.txtPassword.MaxLength = 0
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(105, 20)
        Me.txtPassword.TabIndex = 6
        '
        'txtUsername
        '
        Me.txtUsername.AcceptsReturn = True
        Me.txtUsername.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsername.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUsername.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUsername.Location = New System.Drawing.Point(140, 32)
        Me.txtUsername.MaxLength = 0
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUsername.Size = New System.Drawing.Size(105, 20)
        Me.txtUsername.TabIndex = 4
        '
        'txtGatewayIP
        '
        Me.txtGatewayIP.AcceptsReturn = True
        Me.txtGatewayIP.BackColor = System.Drawing.SystemColors.Window
        Me.txtGatewayIP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGatewayIP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGatewayIP.Location = New System.Drawing.Point(247, 111)
        Me.txtGatewayIP.MaxLength = 0
        Me.txtGatewayIP.Name = "txtGatewayIP"
        Me.txtGatewayIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGatewayIP.Size = New System.Drawing.Size(105, 20)
        Me.txtGatewayIP.TabIndex = 1
        Me.txtGatewayIP.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(72, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Password : "
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(72, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Username "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(248, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 33)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Gateway (Name or IP) :"
        Me.Label1.Visible = False
        '
        'imgStatus
        '
        Me.imgStatus.BackColor = System.Drawing.Color.Transparent
        Me.imgStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStatus.Image = CType(resources.GetObject("imgStatus.Image"), System.Drawing.Image)
        Me.imgStatus.Location = New System.Drawing.Point(280, 161)
        Me.imgStatus.Name = "imgStatus"
        Me.imgStatus.Size = New System.Drawing.Size(44, 26)
        Me.imgStatus.TabIndex = 21
        Me.imgStatus.TabStop = False
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.Color.Transparent
        Me.lblError.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblError.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblError.Location = New System.Drawing.Point(104, 193)
        Me.lblError.Name = "lblError"
        Me.lblError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblError.Size = New System.Drawing.Size(133, 13)
        Me.lblError.TabIndex = 15
        Me.lblError.Text = "-"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(16, 193)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Error : "
        '
        'lblMyIP
        '
        Me.lblMyIP.BackColor = System.Drawing.Color.Transparent
        Me.lblMyIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMyIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMyIP.Location = New System.Drawing.Point(104, 177)
        Me.lblMyIP.Name = "lblMyIP"
        Me.lblMyIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMyIP.Size = New System.Drawing.Size(97, 17)
        Me.lblMyIP.TabIndex = 12
        Me.lblMyIP.Text = "N/A"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(16, 177)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "My IP : "
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(104, 161)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(209, 17)
        Me.lblStatus.TabIndex = 10
        Me.lblStatus.Text = "Disconnected"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(16, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "DDNS Server : "
        '
        'frmDDNS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.bg_small
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(345, 242)
        Me.Controls.Add(Me.Winsock1)
        Me.Controls.Add(Me.frmStatus)
        Me.Controls.Add(Me.chkDisableService)
        Me.Controls.Add(Me.frameProperty)
        Me.Controls.Add(Me.imgStatus)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblMyIP)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Location = New System.Drawing.Point(11, 37)
        Me.MaximizeBox = False
        Me.Name = "frmDDNS"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "RalverelDDNS Client"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmStatus.ResumeLayout(False)
        Me.frameProperty.ResumeLayout(False)
        Me.frameProperty.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.submnuProperty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
#End Region
End Class
