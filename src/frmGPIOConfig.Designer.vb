<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGPIOConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGPIOConfig))
        Me.txtClientAddress = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTCPPort = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.butCancel = New System.Windows.Forms.Button
        Me.butApply = New System.Windows.Forms.Button
        Me.txtInit = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEOM = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblID = New System.Windows.Forms.Label
        Me.txtmID = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbGPIOrGPO = New System.Windows.Forms.ComboBox
        Me.cmbGPIOPort = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkNoQuotes = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'txtClientAddress
        '
        Me.txtClientAddress.Location = New System.Drawing.Point(140, 90)
        Me.txtClientAddress.Name = "txtClientAddress"
        Me.txtClientAddress.Size = New System.Drawing.Size(100, 20)
        Me.txtClientAddress.TabIndex = 59
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(54, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 14)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "TCP Address"
        '
        'txtTCPPort
        '
        Me.txtTCPPort.Enabled = False
        Me.txtTCPPort.Location = New System.Drawing.Point(140, 278)
        Me.txtTCPPort.Name = "txtTCPPort"
        Me.txtTCPPort.Size = New System.Drawing.Size(100, 20)
        Me.txtTCPPort.TabIndex = 57
        Me.txtTCPPort.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(79, 281)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 14)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "TCP Port"
        Me.Label1.Visible = False
        '
        'butCancel
        '
        Me.butCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCancel.Location = New System.Drawing.Point(165, 253)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 55
        Me.butCancel.Text = "&Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butApply
        '
        Me.butApply.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butApply.Location = New System.Drawing.Point(68, 253)
        Me.butApply.Name = "butApply"
        Me.butApply.Size = New System.Drawing.Size(75, 23)
        Me.butApply.TabIndex = 54
        Me.butApply.Text = "&Apply"
        Me.butApply.UseVisualStyleBackColor = True
        '
        'txtInit
        '
        Me.txtInit.Enabled = False
        Me.txtInit.Location = New System.Drawing.Point(140, 227)
        Me.txtInit.Name = "txtInit"
        Me.txtInit.Size = New System.Drawing.Size(157, 20)
        Me.txtInit.TabIndex = 53
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 230)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 14)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Initialization Command"
        '
        'txtEOM
        '
        Me.txtEOM.Location = New System.Drawing.Point(140, 201)
        Me.txtEOM.Name = "txtEOM"
        Me.txtEOM.Size = New System.Drawing.Size(157, 20)
        Me.txtEOM.TabIndex = 51
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(40, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 14)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "End Of Message"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(140, 38)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(100, 20)
        Me.txtName.TabIndex = 49
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(96, 41)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 14)
        Me.lblName.TabIndex = 48
        Me.lblName.Text = "Name"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID.Location = New System.Drawing.Point(117, 15)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(17, 14)
        Me.lblID.TabIndex = 47
        Me.lblID.Text = "ID"
        '
        'txtmID
        '
        Me.txtmID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmID.Location = New System.Drawing.Point(140, 12)
        Me.txtmID.Name = "txtmID"
        Me.txtmID.Size = New System.Drawing.Size(100, 20)
        Me.txtmID.TabIndex = 46
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(101, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 14)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "GPIO"
        '
        'cmbGPIOrGPO
        '
        Me.cmbGPIOrGPO.FormattingEnabled = True
        Me.cmbGPIOrGPO.Location = New System.Drawing.Point(140, 117)
        Me.cmbGPIOrGPO.Name = "cmbGPIOrGPO"
        Me.cmbGPIOrGPO.Size = New System.Drawing.Size(100, 21)
        Me.cmbGPIOrGPO.TabIndex = 61
        '
        'cmbGPIOPort
        '
        Me.cmbGPIOPort.FormattingEnabled = True
        Me.cmbGPIOPort.Location = New System.Drawing.Point(140, 144)
        Me.cmbGPIOPort.Name = "cmbGPIOPort"
        Me.cmbGPIOPort.Size = New System.Drawing.Size(100, 21)
        Me.cmbGPIOPort.TabIndex = 62
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(75, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 14)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "GPIO Port"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(140, 64)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(100, 20)
        Me.txtDescription.TabIndex = 65
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(64, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 14)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "Description"
        '
        'chkNoQuotes
        '
        Me.chkNoQuotes.AutoSize = True
        Me.chkNoQuotes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoQuotes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoQuotes.Location = New System.Drawing.Point(72, 171)
        Me.chkNoQuotes.Name = "chkNoQuotes"
        Me.chkNoQuotes.Size = New System.Drawing.Size(83, 18)
        Me.chkNoQuotes.TabIndex = 66
        Me.chkNoQuotes.Text = "No Quotes"
        Me.chkNoQuotes.UseVisualStyleBackColor = True
        '
        'frmGPIOConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(313, 289)
        Me.Controls.Add(Me.chkNoQuotes)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbGPIOPort)
        Me.Controls.Add(Me.cmbGPIOrGPO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtClientAddress)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTCPPort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butApply)
        Me.Controls.Add(Me.txtInit)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtEOM)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.txtmID)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGPIOConfig"
        Me.Text = "Axia GPIO Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtClientAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTCPPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents butApply As System.Windows.Forms.Button
    Friend WithEvents txtInit As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEOM As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txtmID As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbGPIOrGPO As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGPIOPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents chkNoQuotes As System.Windows.Forms.CheckBox
End Class
