<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cloneKBD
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cloneKBD))
        Me.kbdBOARD = New System.Windows.Forms.ListView()
        Me.icone = New System.Windows.Forms.ImageList(Me.components)
        Me.cloneBUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.KBD_INFO_PAN = New System.Windows.Forms.Panel()
        Me.KBD_BUS_ID = New System.Windows.Forms.ComboBox()
        Me.MIC_CHECK = New System.Windows.Forms.CheckBox()
        Me.KBD_BUS_ID_LAB = New System.Windows.Forms.Label()
        Me.KBD_BUS_0 = New System.Windows.Forms.RadioButton()
        Me.KBD_NAME_LAB = New System.Windows.Forms.Label()
        Me.KBD_NAME = New System.Windows.Forms.TextBox()
        Me.KBD_INFO_PAN.SuspendLayout()
        Me.SuspendLayout()
        '
        'kbdBOARD
        '
        Me.kbdBOARD.LargeImageList = Me.icone
        Me.kbdBOARD.Location = New System.Drawing.Point(16, 15)
        Me.kbdBOARD.Margin = New System.Windows.Forms.Padding(4)
        Me.kbdBOARD.Name = "kbdBOARD"
        Me.kbdBOARD.Size = New System.Drawing.Size(564, 244)
        Me.kbdBOARD.SmallImageList = Me.icone
        Me.kbdBOARD.StateImageList = Me.icone
        Me.kbdBOARD.TabIndex = 0
        Me.kbdBOARD.UseCompatibleStateImageBehavior = False
        '
        'icone
        '
        Me.icone.ImageStream = CType(resources.GetObject("icone.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.icone.TransparentColor = System.Drawing.Color.Transparent
        Me.icone.Images.SetKeyName(0, "KB1_BK.png")
        Me.icone.Images.SetKeyName(1, "KBD6_BK.png")
        Me.icone.Images.SetKeyName(2, "KBD_BK.png")
        Me.icone.Images.SetKeyName(3, "KBVVF_BK.png")
        Me.icone.Images.SetKeyName(4, "KBVVFP_BK.png")
        '
        'cloneBUT
        '
        Me.cloneBUT.Enabled = False
        Me.cloneBUT.Location = New System.Drawing.Point(225, 370)
        Me.cloneBUT.Margin = New System.Windows.Forms.Padding(4)
        Me.cloneBUT.Name = "cloneBUT"
        Me.cloneBUT.Size = New System.Drawing.Size(100, 28)
        Me.cloneBUT.TabIndex = 1
        Me.cloneBUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(481, 370)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(100, 28)
        Me.CANC_BUT.TabIndex = 2
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'KBD_INFO_PAN
        '
        Me.KBD_INFO_PAN.BackColor = System.Drawing.Color.SteelBlue
        Me.KBD_INFO_PAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KBD_INFO_PAN.Controls.Add(Me.KBD_BUS_ID)
        Me.KBD_INFO_PAN.Controls.Add(Me.MIC_CHECK)
        Me.KBD_INFO_PAN.Controls.Add(Me.KBD_BUS_ID_LAB)
        Me.KBD_INFO_PAN.Controls.Add(Me.KBD_BUS_0)
        Me.KBD_INFO_PAN.Controls.Add(Me.KBD_NAME_LAB)
        Me.KBD_INFO_PAN.Controls.Add(Me.KBD_NAME)
        Me.KBD_INFO_PAN.Location = New System.Drawing.Point(132, 267)
        Me.KBD_INFO_PAN.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_INFO_PAN.Name = "KBD_INFO_PAN"
        Me.KBD_INFO_PAN.Size = New System.Drawing.Size(311, 96)
        Me.KBD_INFO_PAN.TabIndex = 13
        '
        'KBD_BUS_ID
        '
        Me.KBD_BUS_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KBD_BUS_ID.FormattingEnabled = True
        Me.KBD_BUS_ID.Location = New System.Drawing.Point(71, 36)
        Me.KBD_BUS_ID.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_BUS_ID.Name = "KBD_BUS_ID"
        Me.KBD_BUS_ID.Size = New System.Drawing.Size(64, 24)
        Me.KBD_BUS_ID.TabIndex = 10
        '
        'MIC_CHECK
        '
        Me.MIC_CHECK.AutoSize = True
        Me.MIC_CHECK.Location = New System.Drawing.Point(16, 71)
        Me.MIC_CHECK.Margin = New System.Windows.Forms.Padding(4)
        Me.MIC_CHECK.Name = "MIC_CHECK"
        Me.MIC_CHECK.Size = New System.Drawing.Size(18, 17)
        Me.MIC_CHECK.TabIndex = 6
        Me.MIC_CHECK.UseVisualStyleBackColor = True
        '
        'KBD_BUS_ID_LAB
        '
        Me.KBD_BUS_ID_LAB.AutoSize = True
        Me.KBD_BUS_ID_LAB.Location = New System.Drawing.Point(12, 43)
        Me.KBD_BUS_ID_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.KBD_BUS_ID_LAB.Name = "KBD_BUS_ID_LAB"
        Me.KBD_BUS_ID_LAB.Size = New System.Drawing.Size(53, 17)
        Me.KBD_BUS_ID_LAB.TabIndex = 5
        Me.KBD_BUS_ID_LAB.Text = "BUS ID"
        '
        'KBD_BUS_0
        '
        Me.KBD_BUS_0.AutoSize = True
        Me.KBD_BUS_0.Location = New System.Drawing.Point(224, 5)
        Me.KBD_BUS_0.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_BUS_0.Name = "KBD_BUS_0"
        Me.KBD_BUS_0.Size = New System.Drawing.Size(69, 21)
        Me.KBD_BUS_0.TabIndex = 2
        Me.KBD_BUS_0.TabStop = True
        Me.KBD_BUS_0.Text = "BUS 0"
        Me.KBD_BUS_0.UseVisualStyleBackColor = True
        Me.KBD_BUS_0.Visible = False
        '
        'KBD_NAME_LAB
        '
        Me.KBD_NAME_LAB.AutoSize = True
        Me.KBD_NAME_LAB.Location = New System.Drawing.Point(11, 7)
        Me.KBD_NAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.KBD_NAME_LAB.Name = "KBD_NAME_LAB"
        Me.KBD_NAME_LAB.Size = New System.Drawing.Size(0, 17)
        Me.KBD_NAME_LAB.TabIndex = 1
        '
        'KBD_NAME
        '
        Me.KBD_NAME.Location = New System.Drawing.Point(71, 4)
        Me.KBD_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_NAME.Name = "KBD_NAME"
        Me.KBD_NAME.Size = New System.Drawing.Size(132, 22)
        Me.KBD_NAME.TabIndex = 0
        '
        'cloneKBD
        '
        Me.AcceptButton = Me.cloneBUT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.CancelButton = Me.CANC_BUT
        Me.ClientSize = New System.Drawing.Size(597, 409)
        Me.Controls.Add(Me.KBD_INFO_PAN)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.cloneBUT)
        Me.Controls.Add(Me.kbdBOARD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "cloneKBD"
        Me.KBD_INFO_PAN.ResumeLayout(False)
        Me.KBD_INFO_PAN.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
