Imports BEST_LIB.Funzioni

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GRP_CFG
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GRP_DATA = New System.Windows.Forms.GroupBox()
        Me.JOINGRP_LAB = New System.Windows.Forms.Label()
        Me.groupLIST = New System.Windows.Forms.CheckedListBox()
        Me.PCTB1 = New System.Windows.Forms.PictureBox()
        Me.zoneTREE = New System.Windows.Forms.TreeView()
        Me.GRP_ID = New System.Windows.Forms.TextBox()
        Me.GRP_ID_LAB = New System.Windows.Forms.Label()
        Me.GRP_MEMB_LAB = New System.Windows.Forms.Label()
        Me.GRP_NAME = New System.Windows.Forms.TextBox()
        Me.GRP_NAME_LAB = New System.Windows.Forms.Label()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.GRP_DATA.SuspendLayout()
        CType(Me.PCTB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GRP_DATA
        '
        Me.GRP_DATA.Controls.Add(Me.JOINGRP_LAB)
        Me.GRP_DATA.Controls.Add(Me.groupLIST)
        Me.GRP_DATA.Controls.Add(Me.PCTB1)
        Me.GRP_DATA.Controls.Add(Me.zoneTREE)
        Me.GRP_DATA.Controls.Add(Me.GRP_ID)
        Me.GRP_DATA.Controls.Add(Me.GRP_ID_LAB)
        Me.GRP_DATA.Controls.Add(Me.GRP_MEMB_LAB)
        Me.GRP_DATA.Controls.Add(Me.GRP_NAME)
        Me.GRP_DATA.Controls.Add(Me.GRP_NAME_LAB)
        Me.GRP_DATA.Location = New System.Drawing.Point(12, 12)
        Me.GRP_DATA.Name = "GRP_DATA"
        Me.GRP_DATA.Size = New System.Drawing.Size(413, 424)
        Me.GRP_DATA.TabIndex = 3
        Me.GRP_DATA.TabStop = False
        Me.GRP_DATA.Text = GetMess(89)
        '
        'JOINGRP_LAB
        '
        Me.JOINGRP_LAB.AutoSize = True
        Me.JOINGRP_LAB.Location = New System.Drawing.Point(305, 182)
        Me.JOINGRP_LAB.Name = "JOINGRP_LAB"
        Me.JOINGRP_LAB.Size = New System.Drawing.Size(84, 13)
        Me.JOINGRP_LAB.TabIndex = 13
        Me.JOINGRP_LAB.Text = GetMess(322)
        '
        'groupLIST
        '
        Me.groupLIST.CheckOnClick = True
        Me.groupLIST.FormattingEnabled = True
        Me.groupLIST.Location = New System.Drawing.Point(287, 198)
        Me.groupLIST.Name = "groupLIST"
        Me.groupLIST.Size = New System.Drawing.Size(120, 214)
        Me.groupLIST.TabIndex = 12
        '
        'PCTB1
        '
        Me.PCTB1.Image = My.Resources.Resources.btnGRP
        Me.PCTB1.Location = New System.Drawing.Point(276, 19)
        Me.PCTB1.Name = "PCTB1"
        Me.PCTB1.Size = New System.Drawing.Size(128, 128)
        Me.PCTB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PCTB1.TabIndex = 5
        Me.PCTB1.TabStop = False
        '
        'zoneTREE
        '
        Me.zoneTREE.CheckBoxes = True
        Me.zoneTREE.Location = New System.Drawing.Point(56, 100)
        Me.zoneTREE.Name = "zoneTREE"
        Me.zoneTREE.Size = New System.Drawing.Size(186, 312)
        Me.zoneTREE.TabIndex = 11
        '
        'GRP_ID
        '
        Me.GRP_ID.Enabled = False
        Me.GRP_ID.Location = New System.Drawing.Point(54, 19)
        Me.GRP_ID.Name = "GRP_ID"
        Me.GRP_ID.Size = New System.Drawing.Size(84, 20)
        Me.GRP_ID.TabIndex = 9
        '
        'GRP_ID_LAB
        '
        Me.GRP_ID_LAB.AutoSize = True
        Me.GRP_ID_LAB.BackColor = System.Drawing.SystemColors.Control
        Me.GRP_ID_LAB.Location = New System.Drawing.Point(6, 22)
        Me.GRP_ID_LAB.Name = "GRP_ID_LAB"
        Me.GRP_ID_LAB.Size = New System.Drawing.Size(18, 13)
        Me.GRP_ID_LAB.TabIndex = 8
        Me.GRP_ID_LAB.Text = "ID"
        '
        'GRP_MEMB_LAB
        '
        Me.GRP_MEMB_LAB.AutoSize = True
        Me.GRP_MEMB_LAB.Location = New System.Drawing.Point(132, 84)
        Me.GRP_MEMB_LAB.Name = "GRP_MEMB_LAB"
        Me.GRP_MEMB_LAB.Size = New System.Drawing.Size(35, 13)
        Me.GRP_MEMB_LAB.TabIndex = 6
        Me.GRP_MEMB_LAB.Text = GetMess(233) & ":"
        '
        'GRP_NAME
        '
        Me.GRP_NAME.Location = New System.Drawing.Point(54, 45)
        Me.GRP_NAME.Name = "GRP_NAME"
        Me.GRP_NAME.Size = New System.Drawing.Size(188, 20)
        Me.GRP_NAME.TabIndex = 4
        '
        'GRP_NAME_LAB
        '
        Me.GRP_NAME_LAB.AutoSize = True
        Me.GRP_NAME_LAB.Location = New System.Drawing.Point(6, 48)
        Me.GRP_NAME_LAB.Name = "GRP_NAME_LAB"
        Me.GRP_NAME_LAB.Size = New System.Drawing.Size(38, 13)
        Me.GRP_NAME_LAB.TabIndex = 3
        Me.GRP_NAME_LAB.Text = GetMess(154) & ":"
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(133, 442)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 4
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.Location = New System.Drawing.Point(214, 442)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(75, 23)
        Me.CANC_BUT.TabIndex = 5
        Me.CANC_BUT.Text = GetMess(25)
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'GRP_CFG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 473)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.GRP_DATA)
        Me.MinimizeBox = False
        Me.Name = "GRP_CFG"
        Me.Text = GetMess(88)
        Me.GRP_DATA.ResumeLayout(False)
        Me.GRP_DATA.PerformLayout()
        CType(Me.PCTB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GRP_DATA As System.Windows.Forms.GroupBox
    Friend WithEvents JOINGRP_LAB As System.Windows.Forms.Label
    Friend WithEvents groupLIST As System.Windows.Forms.CheckedListBox
    Friend WithEvents PCTB1 As System.Windows.Forms.PictureBox
    Friend WithEvents zoneTREE As System.Windows.Forms.TreeView
    Friend WithEvents GRP_ID As System.Windows.Forms.TextBox
    Friend WithEvents GRP_ID_LAB As System.Windows.Forms.Label
    Friend WithEvents GRP_MEMB_LAB As System.Windows.Forms.Label
    Friend WithEvents GRP_NAME As System.Windows.Forms.TextBox
    Friend WithEvents GRP_NAME_LAB As System.Windows.Forms.Label
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
End Class
