<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MIU_OUT_SELCFG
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
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.SuspendLayout()
        '
        'OK_BUT
        '
        Me.OK_BUT.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_BUT.Location = New System.Drawing.Point(8, 371)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(113, 30)
        Me.OK_BUT.TabIndex = 34
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(142, 371)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(113, 30)
        Me.CANC_BUT.TabIndex = 35
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(3, 12)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(252, 344)
        Me.CheckedListBox1.TabIndex = 36
        '
        'MIU_OUT_SELCFG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(262, 413)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.CANC_BUT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MIU_OUT_SELCFG"
        Me.Text = "Contact OUTPUT"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
End Class
