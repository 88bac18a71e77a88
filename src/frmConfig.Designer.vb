<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.butCommit = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.chkAutoRoute = New System.Windows.Forms.CheckBox
        Me.txtControlPort = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.timSerial = New System.Windows.Forms.Timer(Me.components)
        Me.timTCPServer = New System.Windows.Forms.Timer(Me.components)
        Me.timTCPClient = New System.Windows.Forms.Timer(Me.components)
        Me.timGPIOPort = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SAService = New System.ServiceProcess.ServiceController
        Me.timCheckState = New System.Windows.Forms.Timer(Me.components)
        Me.lblServiceState = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.butStart = New System.Windows.Forms.Button
        Me.TabBase = New System.Windows.Forms.TabControl
        Me.tabPorts = New System.Windows.Forms.TabPage
        Me.portListView = New System.Windows.Forms.ListView
        Me.LVID = New System.Windows.Forms.ColumnHeader
        Me.LVName = New System.Windows.Forms.ColumnHeader
        Me.LVType = New System.Windows.Forms.ColumnHeader
        Me.LVSettings = New System.Windows.Forms.ColumnHeader
        Me.LVState = New System.Windows.Forms.ColumnHeader
        Me.tabRouting = New System.Windows.Forms.TabPage
        Me.RouteListView = New System.Windows.Forms.ListView
        Me.LVSrcID = New System.Windows.Forms.ColumnHeader
        Me.LVSourceName = New System.Windows.Forms.ColumnHeader
        Me.LVDestName = New System.Windows.Forms.ColumnHeader
        Me.LVDestID = New System.Windows.Forms.ColumnHeader
        Me.LVLocked = New System.Windows.Forms.ColumnHeader
        Me.timTCPControlRequest = New System.Windows.Forms.Timer(Me.components)
        Me.timInitControl = New System.Windows.Forms.Timer(Me.components)
        Me.pictGPIOPort = New System.Windows.Forms.PictureBox
        Me.pictSerial = New System.Windows.Forms.PictureBox
        Me.pictTCPClient = New System.Windows.Forms.PictureBox
        Me.pictTCPServer = New System.Windows.Forms.PictureBox
        Me.PictTrash = New System.Windows.Forms.PictureBox
        Me.lblLicenseErr = New System.Windows.Forms.Label
        Me.TabBase.SuspendLayout()
        Me.tabPorts.SuspendLayout()
        Me.tabRouting.SuspendLayout()
        CType(Me.pictGPIOPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictTCPClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictTCPServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butCommit
        '
        Me.butCommit.Enabled = False
        Me.butCommit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCommit.Location = New System.Drawing.Point(142, 311)
        Me.butCommit.Name = "butCommit"
        Me.butCommit.Size = New System.Drawing.Size(122, 25)
        Me.butCommit.TabIndex = 7
        Me.butCommit.Text = "Commit Changes"
        Me.butCommit.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Enabled = False
        Me.butCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCancel.Location = New System.Drawing.Point(270, 311)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(125, 25)
        Me.butCancel.TabIndex = 8
        Me.butCancel.Text = "Cancel All Changes"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'chkAutoRoute
        '
        Me.chkAutoRoute.AutoSize = True
        Me.chkAutoRoute.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoRoute.Location = New System.Drawing.Point(17, 252)
        Me.chkAutoRoute.Name = "chkAutoRoute"
        Me.chkAutoRoute.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAutoRoute.Size = New System.Drawing.Size(224, 18)
        Me.chkAutoRoute.TabIndex = 9
        Me.chkAutoRoute.Text = "Automatically Create Reverse Route"
        Me.chkAutoRoute.UseVisualStyleBackColor = True
        '
        'txtControlPort
        '
        Me.txtControlPort.Location = New System.Drawing.Point(141, 276)
        Me.txtControlPort.Name = "txtControlPort"
        Me.txtControlPort.Size = New System.Drawing.Size(100, 20)
        Me.txtControlPort.TabIndex = 51
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(61, 279)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(74, 14)
        Me.lblName.TabIndex = 50
        Me.lblName.Text = "Control Port"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(401, 250)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(100, 20)
        Me.txtUserName.TabIndex = 53
        Me.txtUserName.Text = "Admin"
        Me.txtUserName.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(331, 253)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 14)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "UserName"
        Me.Label1.Visible = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(401, 276)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtPassword.TabIndex = 55
        Me.txtPassword.Text = "Admin"
        Me.txtPassword.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(331, 279)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 14)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Password"
        Me.Label2.Visible = False
        '
        'timSerial
        '
        Me.timSerial.Interval = 250
        '
        'timTCPServer
        '
        Me.timTCPServer.Interval = 250
        '
        'timTCPClient
        '
        Me.timTCPClient.Interval = 250
        '
        'timGPIOPort
        '
        Me.timGPIOPort.Interval = 250
        '
        'SAService
        '
        Me.SAService.ServiceName = "BelroDor"
        '
        'timCheckState
        '
        Me.timCheckState.Enabled = True
        Me.timCheckState.Interval = 500
        '
        'lblServiceState
        '
        Me.lblServiceState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblServiceState.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceState.Location = New System.Drawing.Point(375, 349)
        Me.lblServiceState.Name = "lblServiceState"
        Me.lblServiceState.Size = New System.Drawing.Size(96, 18)
        Me.lblServiceState.TabIndex = 56
        Me.lblServiceState.Text = "Unknown"
        Me.lblServiceState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(206, 351)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 14)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "SA Port Router Service State"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'butStart
        '
        Me.butStart.Enabled = False
        Me.butStart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butStart.Location = New System.Drawing.Point(477, 342)
        Me.butStart.Name = "butStart"
        Me.butStart.Size = New System.Drawing.Size(56, 25)
        Me.butStart.TabIndex = 58
        Me.butStart.Text = "Start"
        Me.butStart.UseVisualStyleBackColor = True
        '
        'TabBase
        '
        Me.TabBase.AllowDrop = True
        Me.TabBase.Controls.Add(Me.tabPorts)
        Me.TabBase.Controls.Add(Me.tabRouting)
        Me.TabBase.Location = New System.Drawing.Point(12, 12)
        Me.TabBase.Name = "TabBase"
        Me.TabBase.SelectedIndex = 0
        Me.TabBase.Size = New System.Drawing.Size(534, 184)
        Me.TabBase.TabIndex = 59
        '
        'tabPorts
        '
        Me.tabPorts.Controls.Add(Me.portListView)
        Me.tabPorts.Location = New System.Drawing.Point(4, 23)
        Me.tabPorts.Name = "tabPorts"
        Me.tabPorts.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPorts.Size = New System.Drawing.Size(526, 157)
        Me.tabPorts.TabIndex = 0
        Me.tabPorts.Text = "Ports"
        Me.tabPorts.UseVisualStyleBackColor = True
        '
        'portListView
        '
        Me.portListView.AllowDrop = True
        Me.portListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LVID, Me.LVName, Me.LVType, Me.LVSettings, Me.LVState})
        Me.portListView.FullRowSelect = True
        Me.portListView.GridLines = True
        Me.portListView.HideSelection = False
        Me.portListView.Location = New System.Drawing.Point(0, 3)
        Me.portListView.Name = "portListView"
        Me.portListView.Size = New System.Drawing.Size(526, 151)
        Me.portListView.TabIndex = 3
        Me.portListView.UseCompatibleStateImageBehavior = False
        Me.portListView.View = System.Windows.Forms.View.Details
        '
        'LVID
        '
        Me.LVID.Text = "ID"
        Me.LVID.Width = 42
        '
        'LVName
        '
        Me.LVName.Text = "Name"
        Me.LVName.Width = 126
        '
        'LVType
        '
        Me.LVType.Text = "Type"
        Me.LVType.Width = 108
        '
        'LVSettings
        '
        Me.LVSettings.Text = "Settings"
        Me.LVSettings.Width = 127
        '
        'LVState
        '
        Me.LVState.Text = "State"
        Me.LVState.Width = 118
        '
        'tabRouting
        '
        Me.tabRouting.Controls.Add(Me.RouteListView)
        Me.tabRouting.Location = New System.Drawing.Point(4, 23)
        Me.tabRouting.Name = "tabRouting"
        Me.tabRouting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRouting.Size = New System.Drawing.Size(526, 157)
        Me.tabRouting.TabIndex = 1
        Me.tabRouting.Text = "Routing"
        Me.tabRouting.UseVisualStyleBackColor = True
        '
        'RouteListView
        '
        Me.RouteListView.AllowDrop = True
        Me.RouteListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LVSrcID, Me.LVSourceName, Me.LVDestName, Me.LVDestID, Me.LVLocked})
        Me.RouteListView.FullRowSelect = True
        Me.RouteListView.GridLines = True
        Me.RouteListView.HideSelection = False
        Me.RouteListView.Location = New System.Drawing.Point(0, 3)
        Me.RouteListView.Name = "RouteListView"
        Me.RouteListView.Size = New System.Drawing.Size(526, 151)
        Me.RouteListView.TabIndex = 4
        Me.RouteListView.UseCompatibleStateImageBehavior = False
        Me.RouteListView.View = System.Windows.Forms.View.Details
        '
        'LVSrcID
        '
        Me.LVSrcID.Text = "Source ID"
        Me.LVSrcID.Width = 59
        '
        'LVSourceName
        '
        Me.LVSourceName.Text = "Source Name"
        Me.LVSourceName.Width = 166
        '
        'LVDestName
        '
        Me.LVDestName.Text = "Destination Name"
        Me.LVDestName.Width = 153
        '
        'LVDestID
        '
        Me.LVDestID.Text = "Dest ID"
        Me.LVDestID.Width = 65
        '
        'LVLocked
        '
        Me.LVLocked.Text = "Locked"
        Me.LVLocked.Width = 78
        '
        'timTCPControlRequest
        '
        Me.timTCPControlRequest.Interval = 1000
        '
        'timInitControl
        '
        Me.timInitControl.Interval = 1000
        '
        'pictGPIOPort
        '
        Me.pictGPIOPort.Image = Global.AlveVia.My.Resources.Resources.GPIO_PORT
        Me.pictGPIOPort.Location = New System.Drawing.Point(331, 202)
        Me.pictGPIOPort.Name = "pictGPIOPort"
        Me.pictGPIOPort.Size = New System.Drawing.Size(106, 31)
        Me.pictGPIOPort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictGPIOPort.TabIndex = 6
        Me.pictGPIOPort.TabStop = False
        '
        'pictSerial
        '
        Me.pictSerial.Image = Global.AlveVia.My.Resources.Resources.SERIAL
        Me.pictSerial.Location = New System.Drawing.Point(16, 202)
        Me.pictSerial.Name = "pictSerial"
        Me.pictSerial.Size = New System.Drawing.Size(106, 31)
        Me.pictSerial.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictSerial.TabIndex = 5
        Me.pictSerial.TabStop = False
        '
        'pictTCPClient
        '
        Me.pictTCPClient.Image = Global.AlveVia.My.Resources.Resources.TCP_CLIENT
        Me.pictTCPClient.Location = New System.Drawing.Point(226, 202)
        Me.pictTCPClient.Name = "pictTCPClient"
        Me.pictTCPClient.Size = New System.Drawing.Size(106, 31)
        Me.pictTCPClient.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictTCPClient.TabIndex = 4
        Me.pictTCPClient.TabStop = False
        '
        'pictTCPServer
        '
        Me.pictTCPServer.Image = Global.AlveVia.My.Resources.Resources.TCP_SERVER
        Me.pictTCPServer.Location = New System.Drawing.Point(121, 202)
        Me.pictTCPServer.Name = "pictTCPServer"
        Me.pictTCPServer.Size = New System.Drawing.Size(106, 31)
        Me.pictTCPServer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictTCPServer.TabIndex = 3
        Me.pictTCPServer.TabStop = False
        '
        'PictTrash
        '
        Me.PictTrash.Image = Global.AlveVia.My.Resources.Resources.trash
        Me.PictTrash.Location = New System.Drawing.Point(436, 202)
        Me.PictTrash.Name = "PictTrash"
        Me.PictTrash.Size = New System.Drawing.Size(88, 31)
        Me.PictTrash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictTrash.TabIndex = 1
        Me.PictTrash.TabStop = False
        '
        'lblLicenseErr
        '
        Me.lblLicenseErr.AutoSize = True
        Me.lblLicenseErr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseErr.ForeColor = System.Drawing.Color.Red
        Me.lblLicenseErr.Location = New System.Drawing.Point(9, 351)
        Me.lblLicenseErr.Name = "lblLicenseErr"
        Me.lblLicenseErr.Size = New System.Drawing.Size(160, 14)
        Me.lblLicenseErr.TabIndex = 60
        Me.lblLicenseErr.Text = "Invalid license or no license"
        Me.lblLicenseErr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLicenseErr.Visible = False
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 374)
        Me.Controls.Add(Me.lblLicenseErr)
        Me.Controls.Add(Me.TabBase)
        Me.Controls.Add(Me.butStart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblServiceState)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtControlPort)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.chkAutoRoute)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butCommit)
        Me.Controls.Add(Me.pictGPIOPort)
        Me.Controls.Add(Me.pictSerial)
        Me.Controls.Add(Me.pictTCPClient)
        Me.Controls.Add(Me.pictTCPServer)
        Me.Controls.Add(Me.PictTrash)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmConfig"
        Me.Text = "BelroDor Configuration - Version 1-08"
        Me.TabBase.ResumeLayout(False)
        Me.tabPorts.ResumeLayout(False)
        Me.tabRouting.ResumeLayout(False)
        CType(Me.pictGPIOPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictSerial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictTCPClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictTCPServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictTrash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictTrash As System.Windows.Forms.PictureBox
    Friend WithEvents pictTCPServer As System.Windows.Forms.PictureBox
    Friend WithEvents pictTCPClient As System.Windows.Forms.PictureBox
    Friend WithEvents pictSerial As System.Windows.Forms.PictureBox
    Friend WithEvents pictGPIOPort As System.Windows.Forms.PictureBox
    Friend WithEvents butCommit As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents chkAutoRoute As System.Windows.Forms.CheckBox
    Friend WithEvents txtControlPort As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents timSerial As System.Windows.Forms.Timer
    Friend WithEvents timTCPServer As System.Windows.Forms.Timer
    Friend WithEvents timTCPClient As System.Windows.Forms.Timer
    Friend WithEvents timGPIOPort As System.Windows.Forms.Timer
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents SAService As System.ServiceProcess.ServiceController
    Friend WithEvents timCheckState As System.Windows.Forms.Timer
    Friend WithEvents lblServiceState As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents butStart As System.Windows.Forms.Button
    Friend WithEvents TabBase As System.Windows.Forms.TabControl
    Friend WithEvents tabPorts As System.Windows.Forms.TabPage
    Friend WithEvents portListView As System.Windows.Forms.ListView
    Friend WithEvents LVID As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVName As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVType As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVSettings As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabRouting As System.Windows.Forms.TabPage
    Friend WithEvents timTCPControlRequest As System.Windows.Forms.Timer
    Friend WithEvents LVState As System.Windows.Forms.ColumnHeader
    Friend WithEvents RouteListView As System.Windows.Forms.ListView
    Friend WithEvents LVSrcID As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVSourceName As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVDestName As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVDestID As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVLocked As System.Windows.Forms.ColumnHeader
    Friend WithEvents timInitControl As System.Windows.Forms.Timer
    Friend WithEvents lblLicenseErr As System.Windows.Forms.Label

End Class
