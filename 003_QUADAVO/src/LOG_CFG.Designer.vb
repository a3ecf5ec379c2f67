<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LOG_CFG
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
        Me.LOG_LST = New System.Windows.Forms.ListView()
        Me.logid_col = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.logtype_col = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.device_col = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.timestamp_col = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.payload_col = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.EXP_BUT = New System.Windows.Forms.Button()
        Me.CLOSE_BUT = New System.Windows.Forms.Button()
        Me.description_col = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.listExp = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'LOG_LST
        '
        Me.LOG_LST.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.logid_col, Me.logtype_col, Me.device_col, Me.timestamp_col, Me.payload_col, Me.description_col})
        Me.LOG_LST.Location = New System.Drawing.Point(16, 15)
        Me.LOG_LST.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LOG_LST.Name = "LOG_LST"
        Me.LOG_LST.Size = New System.Drawing.Size(857, 210)
        Me.LOG_LST.TabIndex = 0
        Me.LOG_LST.UseCompatibleStateImageBehavior = False
        Me.LOG_LST.View = System.Windows.Forms.View.Details
        '
        'logid_col
        '
        Me.logid_col.Text = "ID"
        Me.logid_col.Width = 34
        '
        'logtype_col
        '
        Me.logtype_col.Text = "Log Type"
        Me.logtype_col.Width = 170
        '
        'device_col
        '
        Me.device_col.Text = "Device"
        Me.device_col.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'timestamp_col
        '
        Me.timestamp_col.Text = "Date and time"
        Me.timestamp_col.Width = 132
        '
        'payload_col
        '
        Me.payload_col.Text = "Log Payload"
        Me.payload_col.Width = 150
        '
        'EXP_BUT
        '
        Me.EXP_BUT.Location = New System.Drawing.Point(262, 233)
        Me.EXP_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.EXP_BUT.Name = "EXP_BUT"
        Me.EXP_BUT.Size = New System.Drawing.Size(120, 42)
        Me.EXP_BUT.TabIndex = 1
        Me.EXP_BUT.UseVisualStyleBackColor = True
        '
        'CLOSE_BUT
        '
        Me.CLOSE_BUT.Location = New System.Drawing.Point(477, 231)
        Me.CLOSE_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CLOSE_BUT.Name = "CLOSE_BUT"
        Me.CLOSE_BUT.Size = New System.Drawing.Size(100, 43)
        Me.CLOSE_BUT.TabIndex = 2
        Me.CLOSE_BUT.UseVisualStyleBackColor = True
        '
        'description_col
        '
        Me.description_col.Text = "Note"
        Me.description_col.Width = 280
        '
        'LOG_CFG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(891, 284)
        Me.Controls.Add(Me.CLOSE_BUT)
        Me.Controls.Add(Me.EXP_BUT)
        Me.Controls.Add(Me.LOG_LST)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "LOG_CFG"
        Me.Text = "Log"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LOG_LST As System.Windows.Forms.ListView
    Friend WithEvents logtype_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents device_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents timestamp_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents payload_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents EXP_BUT As System.Windows.Forms.Button
    Friend WithEvents CLOSE_BUT As System.Windows.Forms.Button
    Friend WithEvents logid_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents description_col As System.Windows.Forms.ColumnHeader
    Friend WithEvents listExp As System.Windows.Forms.ListView
End Class
