Imports BEST_LIB
Imports BEST_LIB.Funzioni
''' <summary>
''' Project window: tool strip, project tree, drawing area (areaBAM) and editor panel (OBJ_CFG).
''' It opens locked; LOGIN_CFG unlocks it through ObjManager.unlock_buttons. Closing it shows the
''' preMain that owns it again.
''' </summary>
Public Class BEST_MAIN

    Public Sub New(ByVal infoP As IO.FileInfo)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' A new project has already been set up by preMain, which passes projectFILE itself; any
        ' other file is loaded here.
        If Not infoP Is projectFILE Then ProjMan.open_project(infoP)

        SAVE_BUT.ToolTipText = GetMess(55)
        LOGIN_BUT.ToolTipText = GetMess(56)
        COMP_BUT.ToolTipText = GetMess(57)
        ONLINE_BUT.ToolTipText = GetMess(58)
        PROG_MNU.Text = GetMess(59)
        TIME_MNU.Text = GetMess(60)
        LOG_MNU.Text = GetMess(61)
        ASKKEY_MNU.Text = GetMess(329)
        SWKEY_MNU.Text = GetMess(15)
        ADDECU_BUT.ToolTipText = GetMess(62)
        ADDKBD_BUT.ToolTipText = GetMess(63)
        KBD1_MNU.Text = labelKBD1
        KBD6_MNU.Text = labelKBD6
        KBDD_MNU.Text = labelKBDD
        VVF_MNU.Text = labelKBVVF
        VVFP_MNU.Text = labelKBVVFP
        ISP_MNU.Text = labelKBISP1000
        ATI_MNU.Text = labelKBATI1000
        CLONE_BUT.ToolTipText = GetMess(98)
        MMSG_BUT.ToolTipText = GetMess(64)
        MUSIC_BUT.ToolTipText = GetMess(45)
        GRP_BUT.ToolTipText = GetMess(27)
        DIAL_BUT.ToolTipText = GetMess(111)
        DEFZAC_BUT.ToolTipText = GetMess(67)
        SD_BUT.ToolTipText = GetMess(68)
        UNI_BUT.ToolTipText = GetMess(330)
        UNL_BUT.ToolTipText = GetMess(16)
        ICONS_BUT.ToolTipText = GetMess(69)
        ICONS_BUT.Checked = My.Settings.smallIcons
        ' The add-keyboard items carry the type they create.
        KBD1_MNU.Tag = BEST_H.KbdType.K1
        KBD6_MNU.Tag = BEST_H.KbdType.K6
        KBDD_MNU.Tag = BEST_H.KbdType.K8
        VVF_MNU.Tag = BEST_H.KbdType.K10
        VVFP_MNU.Tag = BEST_H.KbdType.VVFP
        ISP_MNU.Tag = BEST_H.KbdType.K13
        ATI_MNU.Tag = BEST_H.KbdType.K4

        ' The set_* calls must come before the panel, tree and editor methods.
        Dim meINFO As New info.tINFO
        ProjMan.get_project_info(meINFO)
        ObjManager.set_main_form(Me)
        ObjManager.set_save_button(SAVE_BUT)
        ObjManager.set_online_button(ONLINE_BUT)
        ObjManager.set_area_panel(areaBAM)
        ObjManager.set_list_tree(LIST_TREE)
        ObjManager.set_obj_ctl(OBJ_CFG)
        ObjManager.set_main_caption(meINFO.projname)

        create_panels()
        ObjManager.populate_tree()
        ObjManager.setbinaryevent()
        ' Building the tree and placing the panels mark the project as changed.
        ObjManager.disable_save_button()

        ' Locked until LOGIN_CFG accepts the password.
        change("TUTTI", False)
        areaBAM.Enabled = False
        OBJ_CFG.Enabled = False

        UsbManager = New USB_IO
        UsbManager.init("1240", "63", 1000)
        AddHandler UsbManager.updateStatus, AddressOf ObjManager.update_usb_button
        UsbManager.connect()
    End Sub

    ''' <summary>
    ''' Enables or disables the command buttons; "TUTTI" is every one of them. Save follows the
    ''' project changes, login stays available and the online button follows the USB link.
    ''' </summary>
    Public Sub change(ByVal group As String, ByVal state As Boolean)
        If group <> "TUTTI" Then Exit Sub
        For Each item As ToolStripItem In MAIN_TOOL.Items
            If item Is SAVE_BUT Or item Is LOGIN_BUT Or item Is ONLINE_BUT Then Continue For
            item.Enabled = state
        Next
        For Each item As ToolStripItem In ONLINE_BUT.DropDownItems
            item.Enabled = state
        Next
    End Sub

    ''' <summary>
    ''' The SLU panel goes first (stack_new_ecu looks for "MainSLU"), then the ECUs in ascending
    ''' order (save_current_positions inserts them by number), then the keyboards.
    ''' </summary>
    Private Sub create_panels()
        For Each pan As Control In areaBAM.Controls.OfType(Of Control).ToList
            pan.Dispose()
        Next
        ObjManager.create_slu_pan(ProjMan.slu, My.Settings.smallIcons)
        For i As Integer = 0 To ProjMan.ecu_count - 1
            ObjManager.create_ecu_pan(ProjMan.get_ecu(i), False, My.Settings.smallIcons)
        Next
        For Each k As kbd.tKBD In ProjMan.kbds
            ObjManager.create_kbd_pan(k, My.Settings.smallIcons)
        Next
    End Sub

    Private Sub LIST_TREE_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles LIST_TREE.AfterSelect
        ObjManager.show_selected_control(e.Node)
    End Sub

    Private Sub SAVE_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SAVE_BUT.Click
        ObjManager.save_current_positions()
        ProjMan.save_project(projectFILE.FullName)
        ObjManager.disable_save_button()
    End Sub

    Private Sub BEST_MAIN_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If SAVE_BUT.Enabled Then
            Select Case MsgBox(GetMess(72), MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)
                Case MsgBoxResult.Yes
                    SAVE_BUT_Click(sender, e)
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub BEST_MAIN_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Unsubscribed first, so the disconnect does not touch the closing window's button.
        RemoveHandler UsbManager.updateStatus, AddressOf ObjManager.update_usb_button
        UsbManager.disconnect()
        ObjManager.close_best_main(Me)
    End Sub

    Private Sub LOGIN_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LOGIN_BUT.Click
        Dim tmpform As New LOGIN_CFG
        tmpform.ShowDialog()
    End Sub

    Private Sub COMP_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles COMP_BUT.Click
        ' COMPROGRAM_MAN shows itself and runs from its constructor.
        Dim tmpform As New COMPROGRAM_MAN(True)
    End Sub

    Private Sub ONLINE_BUT_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ONLINE_BUT.ButtonClick
        ONLINE_BUT.ShowDropDown()
    End Sub

    Private Sub PROG_MNU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PROG_MNU.Click
        Dim tmpform As New COMPROGRAM_MAN(False)
    End Sub

    Private Sub TIME_MNU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TIME_MNU.Click
        ' The constructor already sends the time; the dialog shows it.
        Dim tmpform As New timeMAN
        tmpform.ShowDialog()
    End Sub

    Private Sub LOG_MNU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LOG_MNU.Click
        ' LOG_CFG shows itself and reads the log from its constructor.
        Dim tmpform As New LOG_CFG()
    End Sub

    Private Sub ASKKEY_MNU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ASKKEY_MNU.Click
        Dim tmpform As New SWKEY_ASK
        tmpform.ShowDialog()
    End Sub

    Private Sub SWKEY_MNU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SWKEY_MNU.Click
        Dim tmpform As New SWKEY_CFG
        tmpform.ShowDialog()
    End Sub

    ''' <summary>
    ''' The SLU is unit 1 and ECU index i is unit i + 2, the number in the bus that names its
    ''' panel "ECU_n" and that del_ecu checks. The panel is stacked under the last one.
    ''' </summary>
    Private Sub ADDECU_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ADDECU_BUT.Click
        Dim newECU As New ecu.tECU(ProjMan.slu.bus.Split(":")(0) & ":" & CStr(ProjMan.ecu_count + 2))
        ProjMan.update_ecu_proj(newECU)
        ObjManager.create_ecu_pan(newECU, True, My.Settings.smallIcons)
        ObjManager.populate_tree()
    End Sub

    Private Sub ADDKBD_MNU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KBD1_MNU.Click, KBD6_MNU.Click, KBDD_MNU.Click, VVF_MNU.Click, VVFP_MNU.Click, ISP_MNU.Click, ATI_MNU.Click
        ' A new keyboard goes on bus 0 at the first free address.
        Dim newKBD As New kbd.tKBD(CType(CType(sender, ToolStripItem).Tag, BEST_H.KbdType))
        newKBD.bus = "0"
        Dim freeIDs As List(Of Integer) = ProjMan.get_valid_kbd_addresses(0, 0)
        If freeIDs.Count = 0 Then
            MsgBox(GetMess(117), MsgBoxStyle.Critical)
            Exit Sub
        End If
        newKBD.id = CStr(freeIDs(0))
        ProjMan.update_kbd_proj(newKBD)
        ObjManager.create_kbd_pan(newKBD, My.Settings.smallIcons)
        ObjManager.populate_tree()
        ObjManager.update_save_button()
    End Sub

    Private Sub CLONE_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CLONE_BUT.Click
        Dim tmpform As New cloneKBD
        tmpform.ShowDialog()
    End Sub

    ''' <summary>
    ''' MANUAL_MSG_CONFIG loads nothing itself: it gets the SLU and its manual-message fields here,
    ''' and on OK its edited SLU goes back to the project.
    ''' </summary>
    Private Sub MMSG_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MMSG_BUT.Click
        Dim meSLU As slu.tSLU = ProjMan.slu
        If SLUCFG_CTL.manual_msg_config(meSLU) = Windows.Forms.DialogResult.OK Then ProjMan.update_slu_proj(meSLU)
    End Sub

    Private Sub MUSIC_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MUSIC_BUT.Click
        Dim tmpform As New musicCONF
        tmpform.ShowDialog()
    End Sub

    Private Sub GRP_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GRP_BUT.Click
        Dim tmpform As New GRP_SEL
        tmpform.ShowDialog()
    End Sub

    Private Sub DIAL_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DIAL_BUT.Click
        Dim tmpform As New DIAL_SEL
        If tmpform.ShowDialog() = DialogResult.OK Then ObjManager.update_save_button()
    End Sub

    Private Sub DEFZAC_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DEFZAC_BUT.Click
        ' The project-wide defaults: OK writes them to the hardware configuration file itself.
        Dim tmpform As New DefaultZac(ProjMan.default_zac_settings(), True)
        tmpform.ShowDialog()
    End Sub

    Private Sub SD_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SD_BUT.Click
        Dim tmpform As New SD_MAN
        tmpform.ShowDialog()
    End Sub

    Private Sub UNI_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UNI_BUT.Click
        ' UNI_CFG's OK stores the passwords, then closes and disposes the form (DialogResult stays Cancel).
        Dim old() As String = {ProjMan.pwd_2, ProjMan.pwd_3}
        Dim tmpform As New UNI_CFG
        tmpform.ShowDialog()
        If old(0) <> ProjMan.pwd_2 Or old(1) <> ProjMan.pwd_3 Then ObjManager.update_save_button()
    End Sub

    Private Sub UNL_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UNL_BUT.Click
        Dim tmpform As New UNL_CFG
        If tmpform.ShowDialog() = DialogResult.OK Then ObjManager.update_save_button()
    End Sub

    Private Sub ICONS_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ICONS_BUT.Click
        ' Positions are taken first, so the rebuilt panels stay where they were moved to.
        ObjManager.save_current_positions()
        My.Settings.smallIcons = ICONS_BUT.Checked
        My.Settings.Save()
        create_panels()
        ' Those positions stack the ECUs by the old panel height: ECU_n goes n-1 heights below the
        ' SLU, as save_current_positions stores it, at the new size.
        For Each pan As ECU_PAN In areaBAM.Controls.OfType(Of ECU_PAN)()
            pan.Top = (CInt(pan.Name.Split("_"c)(1)) - 1) * pan.Height
        Next
    End Sub

End Class
