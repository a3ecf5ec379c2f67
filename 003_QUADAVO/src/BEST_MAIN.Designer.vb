<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BEST_MAIN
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
        Me.MAIN_TOOL = New System.Windows.Forms.ToolStrip()
        Me.SAVE_BUT = New System.Windows.Forms.ToolStripButton()
        Me.LOGIN_BUT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.COMP_BUT = New System.Windows.Forms.ToolStripButton()
        Me.ONLINE_BUT = New System.Windows.Forms.ToolStripSplitButton()
        Me.PROG_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.TIME_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.LOG_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ASKKEY_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.SWKEY_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ADDECU_BUT = New System.Windows.Forms.ToolStripButton()
        Me.ADDKBD_BUT = New System.Windows.Forms.ToolStripDropDownButton()
        Me.KBD1_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.KBD6_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.KBDD_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.VVF_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.VVFP_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ISP_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ATI_MNU = New System.Windows.Forms.ToolStripMenuItem()
        Me.CLONE_BUT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MMSG_BUT = New System.Windows.Forms.ToolStripButton()
        Me.MUSIC_BUT = New System.Windows.Forms.ToolStripButton()
        Me.GRP_BUT = New System.Windows.Forms.ToolStripButton()
        Me.DIAL_BUT = New System.Windows.Forms.ToolStripButton()
        Me.DEFZAC_BUT = New System.Windows.Forms.ToolStripButton()
        Me.SD_BUT = New System.Windows.Forms.ToolStripButton()
        Me.UNI_BUT = New System.Windows.Forms.ToolStripButton()
        Me.UNL_BUT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ICONS_BUT = New System.Windows.Forms.ToolStripButton()
        Me.LIST_TREE = New System.Windows.Forms.TreeView()
        Me.MAIN_SPLIT = New System.Windows.Forms.SplitContainer()
        Me.areaBAM = New System.Windows.Forms.Panel()
        Me.OBJ_CFG = New System.Windows.Forms.Panel()
        Me.MAIN_TOOL.SuspendLayout()
        Me.MAIN_SPLIT.Panel1.SuspendLayout()
        Me.MAIN_SPLIT.Panel2.SuspendLayout()
        Me.MAIN_SPLIT.SuspendLayout()
        Me.SuspendLayout()
        '
        'MAIN_TOOL
        '
        Me.MAIN_TOOL.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MAIN_TOOL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SAVE_BUT, Me.LOGIN_BUT, Me.ToolStripSeparator1, Me.COMP_BUT, Me.ONLINE_BUT, Me.ToolStripSeparator2, Me.ADDECU_BUT, Me.ADDKBD_BUT, Me.CLONE_BUT, Me.ToolStripSeparator3, Me.MMSG_BUT, Me.MUSIC_BUT, Me.GRP_BUT, Me.DIAL_BUT, Me.DEFZAC_BUT, Me.SD_BUT, Me.UNI_BUT, Me.UNL_BUT, Me.ToolStripSeparator4, Me.ICONS_BUT})
        Me.MAIN_TOOL.Location = New System.Drawing.Point(0, 0)
        Me.MAIN_TOOL.Name = "MAIN_TOOL"
        Me.MAIN_TOOL.Size = New System.Drawing.Size(1024, 39)
        Me.MAIN_TOOL.TabIndex = 0
        '
        'SAVE_BUT
        '
        Me.SAVE_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SAVE_BUT.Enabled = False
        Me.SAVE_BUT.Image = My.Resources.Resources.btnSave
        Me.SAVE_BUT.Name = "SAVE_BUT"
        Me.SAVE_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'LOGIN_BUT
        '
        Me.LOGIN_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LOGIN_BUT.Image = My.Resources.Resources.password
        Me.LOGIN_BUT.Name = "LOGIN_BUT"
        Me.LOGIN_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'COMP_BUT
        '
        Me.COMP_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.COMP_BUT.Image = My.Resources.Resources.btnComp
        Me.COMP_BUT.Name = "COMP_BUT"
        Me.COMP_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'ONLINE_BUT
        '
        Me.ONLINE_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ONLINE_BUT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PROG_MNU, Me.TIME_MNU, Me.LOG_MNU, Me.ASKKEY_MNU, Me.SWKEY_MNU})
        Me.ONLINE_BUT.Enabled = False
        Me.ONLINE_BUT.Image = My.Resources.Resources.btnUsb
        Me.ONLINE_BUT.Name = "ONLINE_BUT"
        Me.ONLINE_BUT.Size = New System.Drawing.Size(48, 36)
        '
        'PROG_MNU
        '
        Me.PROG_MNU.Image = My.Resources.Resources.btnUsbProgr
        Me.PROG_MNU.Name = "PROG_MNU"
        Me.PROG_MNU.Size = New System.Drawing.Size(220, 38)
        '
        'TIME_MNU
        '
        Me.TIME_MNU.Image = My.Resources.Resources.btnTime
        Me.TIME_MNU.Name = "TIME_MNU"
        Me.TIME_MNU.Size = New System.Drawing.Size(220, 38)
        '
        'LOG_MNU
        '
        Me.LOG_MNU.Image = My.Resources.Resources.btnLog
        Me.LOG_MNU.Name = "LOG_MNU"
        Me.LOG_MNU.Size = New System.Drawing.Size(220, 38)
        '
        'ASKKEY_MNU
        '
        Me.ASKKEY_MNU.Image = My.Resources.Resources.btnAskKey
        Me.ASKKEY_MNU.Name = "ASKKEY_MNU"
        Me.ASKKEY_MNU.Size = New System.Drawing.Size(220, 38)
        '
        'SWKEY_MNU
        '
        Me.SWKEY_MNU.Image = My.Resources.Resources.btnKeySW
        Me.SWKEY_MNU.Name = "SWKEY_MNU"
        Me.SWKEY_MNU.Size = New System.Drawing.Size(220, 38)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ADDECU_BUT
        '
        Me.ADDECU_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ADDECU_BUT.Image = My.Resources.Resources.ECU_MINI
        Me.ADDECU_BUT.Name = "ADDECU_BUT"
        Me.ADDECU_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'ADDKBD_BUT
        '
        Me.ADDKBD_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ADDKBD_BUT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KBD1_MNU, Me.KBD6_MNU, Me.KBDD_MNU, Me.VVF_MNU, Me.VVFP_MNU, Me.ISP_MNU, Me.ATI_MNU})
        Me.ADDKBD_BUT.Image = My.Resources.Resources.KBD
        Me.ADDKBD_BUT.Name = "ADDKBD_BUT"
        Me.ADDKBD_BUT.Size = New System.Drawing.Size(45, 36)
        '
        'KBD1_MNU
        '
        Me.KBD1_MNU.Name = "KBD1_MNU"
        Me.KBD1_MNU.Size = New System.Drawing.Size(180, 22)
        '
        'KBD6_MNU
        '
        Me.KBD6_MNU.Name = "KBD6_MNU"
        Me.KBD6_MNU.Size = New System.Drawing.Size(180, 22)
        '
        'KBDD_MNU
        '
        Me.KBDD_MNU.Name = "KBDD_MNU"
        Me.KBDD_MNU.Size = New System.Drawing.Size(180, 22)
        '
        'VVF_MNU
        '
        Me.VVF_MNU.Name = "VVF_MNU"
        Me.VVF_MNU.Size = New System.Drawing.Size(180, 22)
        '
        'VVFP_MNU
        '
        Me.VVFP_MNU.Name = "VVFP_MNU"
        Me.VVFP_MNU.Size = New System.Drawing.Size(180, 22)
        '
        'ISP_MNU
        '
        Me.ISP_MNU.Name = "ISP_MNU"
        Me.ISP_MNU.Size = New System.Drawing.Size(180, 22)
        '
        'ATI_MNU
        '
        Me.ATI_MNU.Name = "ATI_MNU"
        Me.ATI_MNU.Size = New System.Drawing.Size(180, 22)
        '
        'CLONE_BUT
        '
        Me.CLONE_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CLONE_BUT.Image = My.Resources.Resources.CLONE_K
        Me.CLONE_BUT.Name = "CLONE_BUT"
        Me.CLONE_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'MMSG_BUT
        '
        Me.MMSG_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MMSG_BUT.Image = My.Resources.Resources.MGPI
        Me.MMSG_BUT.Name = "MMSG_BUT"
        Me.MMSG_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'MUSIC_BUT
        '
        Me.MUSIC_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MUSIC_BUT.Image = My.Resources.Resources.music
        Me.MUSIC_BUT.Name = "MUSIC_BUT"
        Me.MUSIC_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'GRP_BUT
        '
        Me.GRP_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GRP_BUT.Image = My.Resources.Resources.btnGRP
        Me.GRP_BUT.Name = "GRP_BUT"
        Me.GRP_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'DIAL_BUT
        '
        Me.DIAL_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DIAL_BUT.Image = My.Resources.Resources.btnDialer
        Me.DIAL_BUT.Name = "DIAL_BUT"
        Me.DIAL_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'DEFZAC_BUT
        '
        Me.DEFZAC_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DEFZAC_BUT.Image = My.Resources.Resources.btnSettings
        Me.DEFZAC_BUT.Name = "DEFZAC_BUT"
        Me.DEFZAC_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'SD_BUT
        '
        Me.SD_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SD_BUT.Image = My.Resources.Resources.SD
        Me.SD_BUT.Name = "SD_BUT"
        Me.SD_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'UNI_BUT
        '
        Me.UNI_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UNI_BUT.Image = My.Resources.Resources.btnUNI
        Me.UNI_BUT.Name = "UNI_BUT"
        Me.UNI_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'UNL_BUT
        '
        Me.UNL_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UNL_BUT.Image = My.Resources.Resources.btnUnlock
        Me.UNL_BUT.Name = "UNL_BUT"
        Me.UNL_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ICONS_BUT
        '
        Me.ICONS_BUT.CheckOnClick = True
        Me.ICONS_BUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ICONS_BUT.Image = My.Resources.Resources.btnTool
        Me.ICONS_BUT.Name = "ICONS_BUT"
        Me.ICONS_BUT.Size = New System.Drawing.Size(36, 36)
        '
        'LIST_TREE
        '
        Me.LIST_TREE.Dock = System.Windows.Forms.DockStyle.Left
        Me.LIST_TREE.HideSelection = False
        Me.LIST_TREE.Location = New System.Drawing.Point(0, 39)
        Me.LIST_TREE.Name = "LIST_TREE"
        Me.LIST_TREE.Size = New System.Drawing.Size(200, 661)
        Me.LIST_TREE.TabIndex = 1
        '
        'MAIN_SPLIT
        '
        Me.MAIN_SPLIT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MAIN_SPLIT.Location = New System.Drawing.Point(200, 39)
        Me.MAIN_SPLIT.Name = "MAIN_SPLIT"
        '
        'MAIN_SPLIT.Panel1
        '
        Me.MAIN_SPLIT.Panel1.Controls.Add(Me.areaBAM)
        '
        'MAIN_SPLIT.Panel2
        '
        Me.MAIN_SPLIT.Panel2.Controls.Add(Me.OBJ_CFG)
        Me.MAIN_SPLIT.Size = New System.Drawing.Size(824, 661)
        Me.MAIN_SPLIT.SplitterDistance = 360
        Me.MAIN_SPLIT.TabIndex = 2
        '
        'areaBAM
        '
        Me.areaBAM.AutoScroll = True
        Me.areaBAM.BackColor = System.Drawing.Color.White
        Me.areaBAM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.areaBAM.Location = New System.Drawing.Point(0, 0)
        Me.areaBAM.Name = "areaBAM"
        Me.areaBAM.Size = New System.Drawing.Size(360, 661)
        Me.areaBAM.TabIndex = 0
        '
        'OBJ_CFG
        '
        Me.OBJ_CFG.AutoScroll = True
        Me.OBJ_CFG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OBJ_CFG.Location = New System.Drawing.Point(0, 0)
        Me.OBJ_CFG.Name = "OBJ_CFG"
        Me.OBJ_CFG.Size = New System.Drawing.Size(460, 661)
        Me.OBJ_CFG.TabIndex = 0
        '
        'BEST_MAIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.MAIN_SPLIT)
        Me.Controls.Add(Me.LIST_TREE)
        Me.Controls.Add(Me.MAIN_TOOL)
        Me.Name = "BEST_MAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BEST_MAIN"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MAIN_TOOL.ResumeLayout(False)
        Me.MAIN_TOOL.PerformLayout()
        Me.MAIN_SPLIT.Panel1.ResumeLayout(False)
        Me.MAIN_SPLIT.Panel2.ResumeLayout(False)
        Me.MAIN_SPLIT.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MAIN_TOOL As System.Windows.Forms.ToolStrip
    Friend WithEvents SAVE_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents LOGIN_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents COMP_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ONLINE_BUT As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents PROG_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TIME_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LOG_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ASKKEY_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SWKEY_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ADDECU_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ADDKBD_BUT As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents KBD1_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KBD6_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KBDD_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VVF_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VVFP_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ISP_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ATI_MNU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CLONE_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MMSG_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents MUSIC_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents GRP_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents DIAL_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents DEFZAC_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents SD_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents UNI_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents UNL_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ICONS_BUT As System.Windows.Forms.ToolStripButton
    Friend WithEvents LIST_TREE As System.Windows.Forms.TreeView
    Friend WithEvents MAIN_SPLIT As System.Windows.Forms.SplitContainer
    Friend WithEvents areaBAM As System.Windows.Forms.Panel
    Friend WithEvents OBJ_CFG As System.Windows.Forms.Panel

End Class
