<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSourceSelect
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
        Me.SourceListView = New System.Windows.Forms.ListView
        Me.LVSrcID = New System.Windows.Forms.ColumnHeader
        Me.LVSourceName = New System.Windows.Forms.ColumnHeader
        Me.LVSourceDescription = New System.Windows.Forms.ColumnHeader
        Me.butActivate = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'SourceListView
        '
        Me.SourceListView.AllowDrop = True
        Me.SourceListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LVSrcID, Me.LVSourceName, Me.LVSourceDescription})
        Me.SourceListView.FullRowSelect = True
        Me.SourceListView.GridLines = True
        Me.SourceListView.HideSelection = False
        Me.SourceListView.Location = New System.Drawing.Point(1, 3)
        Me.SourceListView.Name = "SourceListView"
        Me.SourceListView.Size = New System.Drawing.Size(385, 222)
        Me.SourceListView.TabIndex = 5
        Me.SourceListView.UseCompatibleStateImageBehavior = False
        Me.SourceListView.View = System.Windows.Forms.View.Details
        '
        'LVSrcID
        '
        Me.LVSrcID.Text = "Source ID"
        Me.LVSrcID.Width = 62
        '
        'LVSourceName
        '
        Me.LVSourceName.Text = "Source Name"
        Me.LVSourceName.Width = 166
        '
        'LVSourceDescription
        '
        Me.LVSourceDescription.Text = "Description"
        Me.LVSourceDescription.Width = 153
        '
        'butActivate
        '
        Me.butActivate.Location = New System.Drawing.Point(102, 231)
        Me.butActivate.Name = "butActivate"
        Me.butActivate.Size = New System.Drawing.Size(75, 23)
        Me.butActivate.TabIndex = 6
        Me.butActivate.Text = "&Activate"
        Me.butActivate.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(196, 231)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 7
        Me.butCancel.Text = "&Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'frmSourceSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 264)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butActivate)
        Me.Controls.Add(Me.SourceListView)
        Me.Name = "frmSourceSelect"
        Me.Text = "frmSourceSelect"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SourceListView As System.Windows.Forms.ListView
    Friend WithEvents LVSrcID As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVSourceName As System.Windows.Forms.ColumnHeader
    Friend WithEvents LVSourceDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents butActivate As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
End Class
