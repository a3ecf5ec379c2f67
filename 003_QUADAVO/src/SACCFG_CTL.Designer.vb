<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SACCFG_CTL
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GRP_INFO = New System.Windows.Forms.GroupBox()
        Me.SAC_ZAC_LAB = New System.Windows.Forms.Label()
        Me.SAC_NAME = New System.Windows.Forms.TextBox()
        Me.ZAC_NAME_LAB = New System.Windows.Forms.Label()
        Me.SAC_BUS = New System.Windows.Forms.TextBox()
        Me.ZAC_BUS_LAB = New System.Windows.Forms.Label()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EN_LINE_CTRL = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.GRP_INFO.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRP_INFO
        '
        Me.GRP_INFO.Controls.Add(Me.GroupBox1)
        Me.GRP_INFO.Controls.Add(Me.RadioButton4)
        Me.GRP_INFO.Controls.Add(Me.SAC_ZAC_LAB)
        Me.GRP_INFO.Controls.Add(Me.SAC_NAME)
        Me.GRP_INFO.Controls.Add(Me.ZAC_NAME_LAB)
        Me.GRP_INFO.Controls.Add(Me.SAC_BUS)
        Me.GRP_INFO.Controls.Add(Me.ZAC_BUS_LAB)
        Me.GRP_INFO.Location = New System.Drawing.Point(0, 3)
        Me.GRP_INFO.Name = "GRP_INFO"
        Me.GRP_INFO.Size = New System.Drawing.Size(266, 196)
        Me.GRP_INFO.TabIndex = 21
        Me.GRP_INFO.TabStop = False
        Me.GRP_INFO.Text = "Info"
        '
        'SAC_ZAC_LAB
        '
        Me.SAC_ZAC_LAB.AutoSize = True
        Me.SAC_ZAC_LAB.Location = New System.Drawing.Point(6, 71)
        Me.SAC_ZAC_LAB.Name = "SAC_ZAC_LAB"
        Me.SAC_ZAC_LAB.Size = New System.Drawing.Size(63, 13)
        Me.SAC_ZAC_LAB.TabIndex = 6
        Me.SAC_ZAC_LAB.Text = "Linked ZAC"
        '
        'SAC_NAME
        '
        Me.SAC_NAME.Location = New System.Drawing.Point(133, 36)
        Me.SAC_NAME.Name = "SAC_NAME"
        Me.SAC_NAME.Size = New System.Drawing.Size(121, 20)
        Me.SAC_NAME.TabIndex = 5
        '
        'ZAC_NAME_LAB
        '
        Me.ZAC_NAME_LAB.AutoSize = True
        Me.ZAC_NAME_LAB.Location = New System.Drawing.Point(130, 19)
        Me.ZAC_NAME_LAB.Name = "ZAC_NAME_LAB"
        Me.ZAC_NAME_LAB.Size = New System.Drawing.Size(61, 13)
        Me.ZAC_NAME_LAB.TabIndex = 4
        Me.ZAC_NAME_LAB.Text = "Zone name"
        '
        'SAC_BUS
        '
        Me.SAC_BUS.Enabled = False
        Me.SAC_BUS.Location = New System.Drawing.Point(9, 36)
        Me.SAC_BUS.Name = "SAC_BUS"
        Me.SAC_BUS.Size = New System.Drawing.Size(112, 20)
        Me.SAC_BUS.TabIndex = 3
        '
        'ZAC_BUS_LAB
        '
        Me.ZAC_BUS_LAB.AutoSize = True
        Me.ZAC_BUS_LAB.Location = New System.Drawing.Point(6, 20)
        Me.ZAC_BUS_LAB.Name = "ZAC_BUS_LAB"
        Me.ZAC_BUS_LAB.Size = New System.Drawing.Size(86, 13)
        Me.ZAC_BUS_LAB.TabIndex = 2
        Me.ZAC_BUS_LAB.Text = "Phisical address:"
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(137, 203)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(85, 24)
        Me.CANC_BUT.TabIndex = 20
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(46, 203)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(85, 24)
        Me.OK_BUT.TabIndex = 19
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(200, 148)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton4.TabIndex = 18
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "+9 Db"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(140, 44)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton3.TabIndex = 17
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "+6 Db"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(75, 44)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton2.TabIndex = 16
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "+3 Db"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 44)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton1.TabIndex = 15
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "0 Db"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Self adjust volume"
        '
        'EN_LINE_CTRL
        '
        Me.EN_LINE_CTRL.AutoSize = True
        Me.EN_LINE_CTRL.Enabled = False
        Me.EN_LINE_CTRL.Location = New System.Drawing.Point(6, 73)
        Me.EN_LINE_CTRL.Name = "EN_LINE_CTRL"
        Me.EN_LINE_CTRL.Size = New System.Drawing.Size(113, 17)
        Me.EN_LINE_CTRL.TabIndex = 20
        Me.EN_LINE_CTRL.Text = "Enable line control"
        Me.EN_LINE_CTRL.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.EN_LINE_CTRL)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 94)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 101)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(203, 44)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(54, 17)
        Me.RadioButton5.TabIndex = 21
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "+9 Db"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'SACCFG_CTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GRP_INFO)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Name = "SACCFG_CTL"
        Me.Size = New System.Drawing.Size(269, 234)
        Me.GRP_INFO.ResumeLayout(False)
        Me.GRP_INFO.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GRP_INFO As System.Windows.Forms.GroupBox
    Friend WithEvents SAC_ZAC_LAB As System.Windows.Forms.Label
    Friend WithEvents SAC_NAME As System.Windows.Forms.TextBox
    Friend WithEvents ZAC_NAME_LAB As System.Windows.Forms.Label
    Friend WithEvents SAC_BUS As System.Windows.Forms.TextBox
    Friend WithEvents ZAC_BUS_LAB As System.Windows.Forms.Label
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents EN_LINE_CTRL As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton

End Class
