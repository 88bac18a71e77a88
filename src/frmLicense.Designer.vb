<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicense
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicense))
        Me.lblTopA = New System.Windows.Forms.Label
        Me.lblTopB = New System.Windows.Forms.Label
        Me.lblTopC = New System.Windows.Forms.Label
        Me.lblRequestCode = New System.Windows.Forms.Label
        Me.lblLicenseKey = New System.Windows.Forms.Label
        Me.txtRequestCode = New System.Windows.Forms.TextBox
        Me.txtLicenseKey = New System.Windows.Forms.TextBox
        Me.butOK = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.timBringToFront = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblTopA
        '
        Me.lblTopA.AutoSize = True
        Me.lblTopA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopA.Location = New System.Drawing.Point(58, 9)
        Me.lblTopA.Name = "lblTopA"
        Me.lblTopA.Size = New System.Drawing.Size(121, 16)
        Me.lblTopA.TabIndex = 0
        Me.lblTopA.Text = "Please enter a valid"
        '
        'lblTopB
        '
        Me.lblTopB.AutoSize = True
        Me.lblTopB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopB.Location = New System.Drawing.Point(29, 34)
        Me.lblTopB.Name = "lblTopB"
        Me.lblTopB.Size = New System.Drawing.Size(185, 16)
        Me.lblTopB.TabIndex = 1
        Me.lblTopB.Text = "PathfinderPro or BelroDor"
        '
        'lblTopC
        '
        Me.lblTopC.AutoSize = True
        Me.lblTopC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopC.Location = New System.Drawing.Point(39, 59)
        Me.lblTopC.Name = "lblTopC"
        Me.lblTopC.Size = New System.Drawing.Size(170, 16)
        Me.lblTopC.TabIndex = 2
        Me.lblTopC.Text = "license to use this software."
        '
        'lblRequestCode
        '
        Me.lblRequestCode.AutoSize = True
        Me.lblRequestCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequestCode.Location = New System.Drawing.Point(71, 102)
        Me.lblRequestCode.Name = "lblRequestCode"
        Me.lblRequestCode.Size = New System.Drawing.Size(87, 15)
        Me.lblRequestCode.TabIndex = 3
        Me.lblRequestCode.Text = "Request Code"
        '
        'lblLicenseKey
        '
        Me.lblLicenseKey.AutoSize = True
        Me.lblLicenseKey.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseKey.Location = New System.Drawing.Point(79, 156)
        Me.lblLicenseKey.Name = "lblLicenseKey"
        Me.lblLicenseKey.Size = New System.Drawing.Size(74, 15)
        Me.lblLicenseKey.TabIndex = 4
        Me.lblLicenseKey.Text = "License Key"
        '
        'txtRequestCode
        '
        Me.txtRequestCode.Location = New System.Drawing.Point(14, 120)
        Me.txtRequestCode.Name = "txtRequestCode"
        Me.txtRequestCode.Size = New System.Drawing.Size(219, 20)
        Me.txtRequestCode.TabIndex = 5
        Me.txtRequestCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLicenseKey
        '
        Me.txtLicenseKey.Location = New System.Drawing.Point(14, 174)
        Me.txtLicenseKey.Name = "txtLicenseKey"
        Me.txtLicenseKey.Size = New System.Drawing.Size(219, 20)
        Me.txtLicenseKey.TabIndex = 6
        Me.txtLicenseKey.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'butOK
        '
        Me.butOK.Location = New System.Drawing.Point(42, 217)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(75, 23)
        Me.butOK.TabIndex = 7
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(134, 217)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 8
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'timBringToFront
        '
        Me.timBringToFront.Interval = 1000
        '
        'frmLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(246, 262)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.txtLicenseKey)
        Me.Controls.Add(Me.txtRequestCode)
        Me.Controls.Add(Me.lblLicenseKey)
        Me.Controls.Add(Me.lblRequestCode)
        Me.Controls.Add(Me.lblTopC)
        Me.Controls.Add(Me.lblTopB)
        Me.Controls.Add(Me.lblTopA)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicense"
        Me.Text = "frmLicense"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTopA As System.Windows.Forms.Label
    Friend WithEvents lblTopB As System.Windows.Forms.Label
    Friend WithEvents lblTopC As System.Windows.Forms.Label
    Friend WithEvents lblRequestCode As System.Windows.Forms.Label
    Friend WithEvents lblLicenseKey As System.Windows.Forms.Label
    Friend WithEvents txtRequestCode As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseKey As System.Windows.Forms.TextBox
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents timBringToFront As System.Windows.Forms.Timer
End Class
