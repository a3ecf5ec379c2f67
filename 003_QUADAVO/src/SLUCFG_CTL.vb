Public Class SLUCFG_CTL

    Private meSLU As BEST_LIB.slu.tSLU

    Private aggiungi_zac As Boolean
    Private aggiungi_mml As Boolean

#Region "OBJ INTERFACE"
    Public Event result(ByVal dr As DialogResult, ByVal slu As BEST_LIB.slu.tSLU)
#End Region

#Region "FUNCTION"

    Sub New(ByVal cfgSLU As BEST_LIB.slu.tSLU)
        InitializeComponent()
        aggiungi_zac = False
        aggiungi_mml = False
        SLOT_2_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_3_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_4_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_5_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_6_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_7_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        CANC_BUT.Text = BEST_LIB.Funzioni.GetMess(25)
        GRP_INFO.Text = BEST_LIB.Funzioni.GetMess(124)
        SLU_NAME_LAB.Text = BEST_LIB.Funzioni.GetMess(144)
        SLU_BUS_LAB.Text = BEST_LIB.Funzioni.GetMess(159) & ":"
        EN_SPARE.Text = BEST_LIB.Funzioni.GetMess(187)
        EN_SHARE.Text = BEST_LIB.Funzioni.GetMess(400)
        TERM_LAB.Text = BEST_LIB.Funzioni.GetMess(413)
        CVER_LAB.Text = BEST_LIB.Funzioni.GetMess(414)
        LOOP_LAB.Text = BEST_LIB.Funzioni.GetMess(415)
        MMSG_BUT.Text = BEST_LIB.Funzioni.GetMess(64)
        GRP_AUDIO.Text = BEST_LIB.Funzioni.GetMess(417)
        EN_KBD.Text = BEST_LIB.Funzioni.GetMess(410)
        EN_AUX.Text = BEST_LIB.Funzioni.GetMess(411)
        EN_AUX2.Text = BEST_LIB.Funzioni.GetMess(412)
        ' The caller's value is copied here; the result event returns the edited copy.
        Me.meSLU = cfgSLU
        Call populate_slot()
        SLU_NAME.Text = meSLU.name
        SLU_BUS.Text = meSLU.bus
        EN_SPARE.Checked = meSLU.hasBCK
        EN_SHARE.Checked = meSLU.hasSHR
        EN_KBD.Checked = meSLU.kbd.en
        EN_AUX.Checked = meSLU.aux.en
        EN_AUX2.Checked = meSLU.aux2.en
        TERM_MODE.Value = meSLU.terminal_mode
        C_VER.Value = meSLU.c_ver
        LOOP_ID.Value = meSLU.slu_loop_id
        PAN_GPI.set_GPI(meSLU.gpi0, meSLU.gpi1)
        slotMOD.Text = BEST_LIB.Funzioni.GetMess(106)
        slotDEL.Text = BEST_LIB.Funzioni.GetMess(48)
        slotZACA.Text = BEST_LIB.Funzioni.labelZACA
        slotZACAB.Text = BEST_LIB.Funzioni.labelZACAB
        slotMML.Text = BEST_LIB.Funzioni.labelMML
    End Sub

    Public Sub populate_slot()
        Dim splt_out() As String
        Dim slot_prefix As String
        Dim codeSLOT(0 To 10) As String
        Dim codeMV(0 To 10) As String
        For Each s_item In meSLU.slot.Values
            If TypeOf s_item Is BEST_LIB.zac.tZAC Then
                Dim ZAC_OBJ As BEST_LIB.zac.tZAC = s_item
                Dim slotINT As Integer = ZAC_OBJ.bus.Split(":")(2)
                If ZAC_OBJ.tipo_zac = "AB" Then
                    codeSLOT(slotINT) = "ZAB"
                    codeMV(slotINT) = ""
                ElseIf ZAC_OBJ.tipo_zac = "A" Then
                    codeSLOT(slotINT) = "Z"
                    codeMV(slotINT) = ""
                End If

            ElseIf TypeOf s_item Is BEST_LIB.sac.tSAC Then
                Dim SAC_OBJ As BEST_LIB.sac.tSAC = s_item
                Dim slotINT As Integer = SAC_OBJ.fakeBus.Split(":")(2)
                codeSLOT(slotINT) = "S"
                codeMV(slotINT) = ""
            ElseIf TypeOf s_item Is BEST_LIB.mml.tMML Then
                Dim MML_OBJ As BEST_LIB.mml.tMML = s_item
                Dim slotINT As Integer = MML_OBJ.fakeBus.Split(":")(2)
                codeSLOT(slotINT) = "M"
                If MML_OBJ.en_mvl = True Then
                    codeMV(slotINT) = "MV"
                End If
            ElseIf TypeOf s_item Is BEST_LIB.miu.tMIU Then
                Dim MIU_OBJ As BEST_LIB.miu.tMIU = s_item
                Dim slotINT As Integer = MIU_OBJ.bus.Split(":")(2)
                codeSLOT(slotINT) = "MIU"
                codeMV(slotINT) = ""
            End If

        Next

        ' The picture boxes are matched by name ("SLOT_n", "MVL_n"), as in ECUCFG_CTL.
        For Each slot_obj As PictureBox In SLOT_GRP.Controls.OfType(Of PictureBox)()
            splt_out = slot_obj.Name.Split("_")
            slot_prefix = splt_out(0)
            If slot_prefix = "SLOT" Then
                Dim slot_num As Integer = splt_out(1)
                slot_obj.Image = selSLOTIMG(codeSLOT(slot_num))
            End If
            If slot_prefix = "MVL" Then
                Dim slot_num As Integer = splt_out(1)
                slot_obj.Image = selSLOTIMG(codeMV(slot_num))
                If codeMV(slot_num) = "MV" Then
                    slot_obj.Visible = True
                Else
                    slot_obj.Visible = False
                End If
            End If

        Next

        'ABILITA-DISABILITA PULSANTI (la SLU ha gli slot da 2 a 7)
        For k As Integer = 3 To 7
            SLOT_GRP.Controls.Item(String.Format("SLOT_{0}_BUT", k)).Enabled = meSLU.slot.ContainsKey(k - 1)
        Next


    End Sub

    ''' <summary>
    ''' Copies the editable controls into meSLU. Slot edits are already in meSLU.
    ''' </summary>
    Private Sub save_state() Handles PAN_GPI.save_sender
        meSLU.name = SLU_NAME.Text
        meSLU.hasBCK = EN_SPARE.Checked
        meSLU.hasSHR = EN_SHARE.Checked
        meSLU.kbd.en = EN_KBD.Checked
        meSLU.aux.en = EN_AUX.Checked
        meSLU.aux2.en = EN_AUX2.Checked
        meSLU.terminal_mode = TERM_MODE.Value
        meSLU.c_ver = C_VER.Value
        meSLU.slu_loop_id = LOOP_ID.Value
        meSLU.gpi0 = PAN_GPI.getGPI(0)
        meSLU.gpi1 = PAN_GPI.getGPI(1)
    End Sub

    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        Call save_state()
        RaiseEvent result(DialogResult.OK, meSLU)
    End Sub

    Private Sub CANC_BUT_Click(sender As System.Object, e As System.EventArgs) Handles CANC_BUT.Click
        ' Edits already made through the slot dialogs stay in meSLU; the caller restores the
        ' project's copy on any result but OK.
        RaiseEvent result(DialogResult.Cancel, meSLU)
    End Sub

#End Region

#Region "AUDIO BUS"

    ''' <summary>
    ''' Opens the equaliser dialog on one audio bus; OK writes vol/bass/mid/treb back into it.
    ''' </summary>
    Private Function eqCONFIG(ByRef eqBUS As BEST_LIB.Strutture.audioBUS, ByVal title As String) As DialogResult
        Dim config As New EQ_CFG
        config.cfgEQ(eqBUS.vol, eqBUS.bass, eqBUS.mid, eqBUS.treb, title)
        config.ShowDialog()
        Dim result As DialogResult = config.DialogResult
        If result = DialogResult.OK Then
            Dim eq() As Integer = config.getEQ
            If eqBUS.vol <> eq(0) Or eqBUS.bass <> eq(1) Or eqBUS.mid <> eq(2) Or eqBUS.treb <> eq(3) Then
                ObjManager.update_save_button()
            End If
            eqBUS.vol = eq(0)
            eqBUS.bass = eq(1)
            eqBUS.mid = eq(2)
            eqBUS.treb = eq(3)
        End If
        config.Dispose()
        Return result
    End Function

    Private Sub EQ_KBD_BUT_Click(sender As System.Object, e As System.EventArgs) Handles EQ_KBD_BUT.Click
        eqCONFIG(meSLU.kbd, EN_KBD.Text)
    End Sub

    Private Sub EQ_AUX_BUT_Click(sender As System.Object, e As System.EventArgs) Handles EQ_AUX_BUT.Click
        eqCONFIG(meSLU.aux, EN_AUX.Text)
    End Sub

    Private Sub EQ_AUX2_BUT_Click(sender As System.Object, e As System.EventArgs) Handles EQ_AUX2_BUT.Click
        eqCONFIG(meSLU.aux2, EN_AUX2.Text)
    End Sub

#End Region

#Region "MANUAL MESSAGES"

    Private Sub MMSG_BUT_Click(sender As System.Object, e As System.EventArgs) Handles MMSG_BUT.Click
        manual_msg_config(meSLU)
    End Sub

    ''' <summary>
    ''' Opens MANUAL_MSG_CONFIG on cfgSLU. The form loads nothing itself, so its public fields and
    ''' controls are preloaded here from the SLU; on OK cfgSLU receives the form's mymeSLU. Shared,
    ''' so the main window opens the dialog the same way (and then calls update_slu_proj).
    ''' </summary>
    Public Shared Function manual_msg_config(ByRef cfgSLU As BEST_LIB.slu.tSLU) As DialogResult
        Dim config As New MANUAL_MSG_CONFIG
        config.Text = BEST_LIB.Funzioni.GetMess(64)
        config.mymeSLU = cfgSLU
        config.mmEV6ZGPI0 = cfgSLU.mgpi1
        config.mmEV6ZGPI1 = cfgSLU.mgpi2
        config.mmMZABGPI0 = cfgSLU.mzonegpi1
        config.mmMZABGPI1 = cfgSLU.mzonegpi2
        config.zone0_filemsg = cfgSLU.mmsg_zone1
        config.zone1_filemsg = cfgSLU.mmsg_zone2
        ' Same texts the form's own buttons write after a configuration.
        config.MMSG_NAME_SD1.Text = cfgSLU.mgpi1.exPack.name
        config.MMSG_NAME_SD2.Text = cfgSLU.mgpi2.exPack.name
        config.MMSG_NAME_Z1.Text = cfgSLU.mzonegpi1.exPack.name
        config.MMSG_NAME_Z2.Text = cfgSLU.mzonegpi2.exPack.name
        config.EN_MMSG_SD1.Checked = CBool(cfgSLU.mgpi1.ENABLE)
        config.EN_MMSG_SD2.Checked = CBool(cfgSLU.mgpi2.ENABLE)
        config.EN_MMSG_Z1.Checked = CBool(cfgSLU.mzonegpi1.ENABLE)
        config.EN_MMSG_Z2.Checked = CBool(cfgSLU.mzonegpi2.ENABLE)
        config.NoStopTime.Value = cfgSLU.manual_msg_time
        config.LowPowerTestPeriod.Value = cfgSLU.low_power_test_period
        config.LowPowerTestTime.Value = cfgSLU.low_power_test_duration
        config.ShowDialog()
        Dim result As DialogResult = config.DialogResult
        If result = DialogResult.OK Then
            If Not Object.Equals(cfgSLU, config.mymeSLU) Then
                ObjManager.update_save_button()
            End If
            cfgSLU = config.mymeSLU
        End If
        config.Dispose()
        Return result
    End Function

#End Region

#Region "CONTEXTUAL MENU"

    Public Sub update_dropdown(ByVal slotINT As Integer)
        slotMOD.Enabled = False
        slotDEL.Enabled = False
        slotZACA.Enabled = False
        slotZACAB.Enabled = False
        slotMML.Enabled = False
        ' The handlers parse the target slot back from the third field of this text.
        mnuSLOT.Text = "SLOT " & meSLU.bus.Split(":")(0) & ":" & meSLU.bus.Split(":")(1) & ":" & slotINT.ToString
        If meSLU.slot.ContainsKey(slotINT) Then
            slotMOD.Enabled = True
            slotDEL.Enabled = True
        Else
            slotZACA.Enabled = True
            slotZACAB.Enabled = True

            If TypeOf meSLU.slot(slotINT - 1) Is BEST_LIB.zac.tZAC And slotINT Mod 2 <> 0 Then
                slotMML.Enabled = True
            End If

        End If
    End Sub

    Private Sub Slot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SLOT_3_BUT.MouseDown, _
                                                                           SLOT_4_BUT.MouseDown, _
                                                                           SLOT_2_BUT.MouseDown, _
                                                                           SLOT_5_BUT.MouseDown, _
                                                                           SLOT_6_BUT.MouseDown, _
                                                                           SLOT_7_BUT.MouseDown
        Dim slotINT As Integer
        slotINT = sender.Name.Split("_")(1)
        update_dropdown(slotINT)
        CType(sender, Button).ContextMenuStrip = mnuSLOT
        CType(sender, Button).ContextMenuStrip.Show(MousePosition)
        CType(sender, Button).ContextMenuStrip = Nothing
    End Sub

    Private Sub slotZACA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotZACA.Click
        Dim slotINT As Integer = 0

        If TypeOf sender Is ToolStripMenuItem Then
            slotINT = CType(sender, ToolStripMenuItem).GetCurrentParent.Text.ToString.Split(":").Last
        Else
            slotINT = sender.name.ToString.Split("_").Last
        End If

        aggiungi_zac = True
        BEST_LIB.Funzioni.addZAC(slotINT, meSLU.slot, meSLU.bus, False)
        Call edit_zac(slotINT, False)
        aggiungi_zac = False
    End Sub

    Private Sub slotZACAB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotZACAB.Click

        Dim slotINT As Integer = 0

        If TypeOf sender Is ToolStripMenuItem Then
            slotINT = CType(sender, ToolStripMenuItem).GetCurrentParent.Text.ToString.Split(":").Last
        Else
            slotINT = sender.name.ToString.Split("_").Last
        End If

        aggiungi_zac = True
        BEST_LIB.Funzioni.addZAC(slotINT, meSLU.slot, meSLU.bus, True)
        Call edit_zac(slotINT, True)
        aggiungi_zac = False
    End Sub

    Private Sub slotMML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotMML.Click
        Dim slotINT As Integer = sender.GetCurrentParent.Text.split(":")(2)
        aggiungi_mml = True
        BEST_LIB.Funzioni.addMML(slotINT, meSLU.slot, meSLU.bus)
        Call edit_mml(slotINT)
        aggiungi_mml = False
    End Sub

#Region "OBJ CONFIGS"

    ''' <summary>
    ''' As ECUCFG_CTL.zacCONFIG; the SLU's last slot is 7, so "slotINT + 2 = 8" means the MML is
    ''' in the last slot.
    ''' </summary>
    Public Function zacCONFIG(ByVal slotINT As Integer, ByVal abilitazione As Boolean) As DialogResult
        Dim zacUNIT As BEST_LIB.zac.tZAC = CType(meSLU.slot(slotINT), BEST_LIB.zac.tZAC)
        If abilitazione Then
            zacUNIT.tipo_zac = "AB"
        Else
            zacUNIT.tipo_zac = "A"
        End If
        If slotINT Mod 2 = 0 Then
            zacUNIT.abilita_box_mml = True
        Else
            zacUNIT.abilita_box_mml = False
        End If
        Dim sacUNIT As New BEST_LIB.sac.tSAC
        Dim mmlUNIT As New BEST_LIB.mml.tMML
        meSLU.GetNextMML(mmlUNIT, slotINT)
        Dim config As New ZAC_CONFIG(zacUNIT, sacUNIT, mmlUNIT)
        Dim result As DialogResult
        config.ShowDialog()
        result = config.DialogResult
        If result = DialogResult.OK Then
            If Not zacUNIT.Equals(config.returnZac) Then
                ObjManager.update_save_button()
            End If
            meSLU.slot.Remove(slotINT)
            meSLU.slot.Add(slotINT, config.returnZac)
            If zacUNIT.amp_ctrl <> config.returnZac.amp_ctrl And config.returnZac.amp_ctrl Then
                meSLU.hasBCK = config.returnZac.amp_ctrl
                EN_SPARE.Checked = meSLU.hasBCK
            End If

            Dim sacOBJ As BEST_LIB.sac.tSAC = config.returnSac
            If Not IsNothing(sacOBJ.name) And config.returnSac.name <> "" Then
                If Not config.returnSac.Equals(sacUNIT) Then
                    ObjManager.update_save_button()
                End If
                meSLU.slot.Remove(slotINT + 1)
                meSLU.slot.Add(slotINT + 1, config.returnSac)
            End If

            'CALCOLO MML

            If config.returnZac.en_mml And config.returnMml.name = "" And Not TypeOf meSLU.slot(slotINT + 1) Is BEST_LIB.zac.tZAC And Not TypeOf meSLU.slot(slotINT + 1) Is BEST_LIB.mml.tMML Then
                'scenario 1: aggiungi MML
                BEST_LIB.Funzioni.addMML(slotINT + 1, meSLU.slot, meSLU.bus)
                ObjManager.update_save_button()

            ElseIf config.returnZac.en_mml And config.returnMml.name = "" And TypeOf meSLU.slot(slotINT + 1) Is BEST_LIB.zac.tZAC Then
                'scenario 2: già occupato
                MessageBox.Show(BEST_LIB.Funzioni.GetMess(373), BEST_LIB.Funzioni.GetMess(374), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim zacTEMP As BEST_LIB.zac.tZAC = config.returnZac
                zacTEMP.en_mml = False
                meSLU.slot.Remove(slotINT)
                meSLU.slot.Add(slotINT, zacTEMP)

            ElseIf config.returnZac.en_mml And Not IsNothing(config.returnMml.name) And config.returnMml.name <> "" And Not TypeOf meSLU.slot(slotINT + 1) Is BEST_LIB.zac.tZAC Then
                'scenario 3: modifica MML
                If Not config.returnMml.Equals(mmlUNIT) Then
                    ObjManager.update_save_button()
                End If
                meSLU.slot.Remove(slotINT + 1)
                meSLU.slot.Add(slotINT + 1, config.returnMml)

            ElseIf config.returnZac.en_mml And Not IsNothing(config.returnMml.name) And config.returnMml.name <> "" And TypeOf meSLU.slot(slotINT + 1) Is BEST_LIB.zac.tZAC Then
                'scenario 4: già occupato
                MessageBox.Show(BEST_LIB.Funzioni.GetMess(373), BEST_LIB.Funzioni.GetMess(374), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim zacTEMP As BEST_LIB.zac.tZAC = config.returnZac
                zacTEMP.en_mml = False
                meSLU.slot.Remove(slotINT)
                meSLU.slot.Add(slotINT, zacTEMP)

            ElseIf Not config.returnZac.en_mml And config.returnZac.abilita_box_mml Then
                'scenario 5: tolgo mml
                If TypeOf meSLU.slot(slotINT + 1) Is BEST_LIB.mml.tMML And slotINT + 2 = 8 Then
                    Call BEST_LIB.Funzioni.delSLOT(slotINT + 1, meSLU.slot)
                    ObjManager.update_save_button()
                ElseIf TypeOf meSLU.slot(slotINT + 1) Is BEST_LIB.mml.tMML And slotINT + 2 < 8 And Not TypeOf meSLU.slot(slotINT + 2) Is BEST_LIB.zac.tZAC Then
                    Call BEST_LIB.Funzioni.delSLOT(slotINT + 1, meSLU.slot)
                    ObjManager.update_save_button()
                ElseIf TypeOf meSLU.slot(slotINT + 1) Is BEST_LIB.mml.tMML And slotINT + 2 < 8 And TypeOf meSLU.slot(slotINT + 2) Is BEST_LIB.zac.tZAC Then
                    'scenario 6: non posso togliere MML
                    MessageBox.Show(BEST_LIB.Funzioni.GetMess(375), _
                                    BEST_LIB.Funzioni.GetMess(376), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim zacTEMP As BEST_LIB.zac.tZAC = config.returnZac
                    zacTEMP.en_mml = True
                    meSLU.slot.Remove(slotINT)
                    meSLU.slot.Add(slotINT, zacTEMP)

                End If

            End If

            'END CALCOLO MML

        End If
        config.Dispose()
        Call populate_slot()
        Return result
    End Function

    Public Sub edit_zac(ByVal slotINT As Integer, ByVal abilitazione_seconda_linea As Boolean)
        Dim result As DialogResult = zacCONFIG(slotINT, abilitazione_seconda_linea)
        If result = DialogResult.OK Then
            BEST_LIB.Funzioni.ProjMan.update_slu_proj(meSLU)
        ElseIf aggiungi_zac = True Then
            meSLU.slot.Remove(slotINT)
            BEST_LIB.Funzioni.ProjMan.update_slu_proj(meSLU)
        Else
            BEST_LIB.Funzioni.ProjMan.restore_slu_proj(meSLU)
        End If
    End Sub

    Public Sub edit_sac(ByVal slotINT As Integer)
        Dim result As DialogResult = sacCONFIG(slotINT)
        If result = DialogResult.OK Then
            BEST_LIB.Funzioni.ProjMan.update_slu_proj(meSLU)
        Else
            BEST_LIB.Funzioni.ProjMan.restore_slu_proj(meSLU)
        End If
    End Sub

    Public Sub edit_mml(ByVal slotINT As Integer)
        Dim result As DialogResult = mmlCONFIG(slotINT)
        If result = DialogResult.OK Then
            BEST_LIB.Funzioni.ProjMan.update_slu_proj(meSLU)
        Else
            If aggiungi_mml Then
                meSLU.slot.Remove(slotINT)
                BEST_LIB.Funzioni.ProjMan.update_slu_proj(meSLU)
                Exit Sub
            End If
            BEST_LIB.Funzioni.ProjMan.restore_slu_proj(meSLU)
        End If
    End Sub

    Public Sub edit_miu(ByVal slotINT As Integer)
        Dim result As DialogResult = miuCONFIG(slotINT)
        If result = DialogResult.OK Then
            BEST_LIB.Funzioni.ProjMan.update_slu_proj(meSLU)
        Else
            BEST_LIB.Funzioni.ProjMan.restore_slu_proj(meSLU)
        End If
    End Sub

    Public Function sacCONFIG(ByVal slotINT) As DialogResult
        Dim sacUNIT As BEST_LIB.sac.tSAC = meSLU.slot(slotINT)
        Dim prevZACa As New BEST_LIB.zac.tZAC
        meSLU.GetPrevZAC(prevZACa, slotINT)
        Dim config As New SAC_CONFIG(sacUNIT, prevZACa)
        config.ShowDialog()
        Dim result As DialogResult = config.DialogResult
        If result = DialogResult.OK Then
            If Not sacUNIT.Equals(config.getSAC) Then
                ObjManager.update_save_button()
            End If
            meSLU.slot.Remove(slotINT)
            meSLU.slot.Add(slotINT, config.getSAC)
            If config.getZAC.auto_vol <> prevZACa.auto_vol Then
                meSLU.slot.Remove(slotINT - 1)
                meSLU.slot.Add(slotINT - 1, config.getZAC)
            End If
        End If
        config.Dispose()
        Call populate_slot()
        Return result
    End Function

    Public Function mmlCONFIG(ByVal slotINT) As DialogResult
        Dim mmlUNIT As BEST_LIB.mml.tMML = meSLU.slot(slotINT)
        Dim prevZACa As New BEST_LIB.zac.tZAC
        meSLU.GetPrevZAC(prevZACa, slotINT)
        Dim config As New MML_CONFIG(mmlUNIT, prevZACa)
        config.ShowDialog()
        Dim result As DialogResult = config.DialogResult
        If result = DialogResult.OK Then
            If Not mmlUNIT.Equals(config.getMML) Then
                ObjManager.update_save_button()
            End If
            meSLU.slot.Remove(slotINT)
            meSLU.slot.Add(slotINT, config.getMML)
            If config.getZAC.en_mml <> prevZACa.en_mml Then
                meSLU.slot.Remove(slotINT - 1)
                meSLU.slot.Add(slotINT - 1, config.getZAC)
            End If
        End If
        config.Dispose()
        Call populate_slot()
        Return result
    End Function

    Public Function miuCONFIG(ByVal slotINT) As DialogResult
        Dim miuUNIT As BEST_LIB.miu.tMIU = meSLU.slot(slotINT)
        Dim config As New MIU_CONFIG(miuUNIT)
        config.ShowDialog()
        Dim result As DialogResult = config.DialogResult
        If result = DialogResult.OK Then
            If Not miuUNIT.Equals(config.getMIU) Then
                ObjManager.update_save_button()
            End If
            meSLU.slot.Remove(slotINT)
            meSLU.slot.Add(slotINT, config.getMIU)
        End If
        config.Dispose()
        Call populate_slot()
        Return result
    End Function

    Public Function selSLOTIMG(ByVal imGSTR As String) As Image
        Select Case imGSTR
            Case "Z"
                Return My.Resources.ZAC
            Case "ZAB"
                Return My.Resources.ZAC_AB
            Case "S"
                Return My.Resources.SAC
            Case "M"
                Return My.Resources.MML
            Case "MV"
                Return My.Resources.MVL
            Case "MIU"
                Return My.Resources.MIU
            Case Else
                Return My.Resources.SLOT_VUOTO
        End Select
    End Function

#End Region

    Private Sub slotMOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotMOD.Click
        Dim slotINT As Integer = 0

        If TypeOf sender Is ToolStripMenuItem Then
            slotINT = CType(sender, ToolStripMenuItem).GetCurrentParent.Text.ToString.Split(":").Last
        Else
            slotINT = sender.name.ToString.Split("_").Last
        End If

        If meSLU.slot.ContainsKey(slotINT) Then
            If TypeOf meSLU.slot(slotINT) Is BEST_LIB.zac.tZAC Then
                If CType(meSLU.slot(slotINT), BEST_LIB.zac.tZAC).tipo_zac = "AB" Then
                    edit_zac(slotINT, True)
                Else
                    edit_zac(slotINT, False)
                End If


            ElseIf TypeOf meSLU.slot(slotINT) Is BEST_LIB.sac.tSAC Then
                Call edit_sac(slotINT)
            ElseIf TypeOf meSLU.slot(slotINT) Is BEST_LIB.mml.tMML Then
                Call edit_mml(slotINT)
            ElseIf TypeOf meSLU.slot(slotINT) Is BEST_LIB.miu.tMIU Then
                Call edit_miu(slotINT)
            End If
        End If
    End Sub

    Private Sub slotDEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotDEL.Click
        Dim Bslot As Integer = sender.GetCurrentParent.Text.split(":")(2)
        Dim isMML As Boolean = (TypeOf meSLU.slot(Bslot) Is BEST_LIB.mml.tMML)

        ' Only the last occupied slot, or slot 7, can be deleted.
        If Not meSLU.slot.ContainsKey(Bslot + 1) Or Bslot = 7 Then
            Dim resP As Boolean = BEST_LIB.Funzioni.delSLOT(Bslot, meSLU.slot)
            If resP Then
                If isMML Then
                    Dim zacUNIT As New BEST_LIB.zac.tZAC
                    meSLU.GetPrevZAC(zacUNIT, Bslot)
                    zacUNIT.en_mml = False
                    meSLU.slot.Remove(Bslot - 1)
                    meSLU.slot.Add(Bslot - 1, zacUNIT)
                End If
                ObjManager.update_save_button()
            End If
        Else
            MsgBox(BEST_LIB.Funzioni.GetMess(282), MsgBoxStyle.Critical)
        End If
        Call populate_slot()
    End Sub

    Private Sub slotCLICK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SLOT_2.DoubleClick, _
                                                                                             SLOT_3.DoubleClick, _
                                                                                             SLOT_4.DoubleClick, _
                                                                                             SLOT_5.DoubleClick, _
                                                                                             SLOT_6.DoubleClick, _
                                                                                             SLOT_7.DoubleClick
        Dim slotINT As Integer = Val(sender.name.ToString.ToCharArray.Last)
        update_dropdown(slotINT)
        If slotMOD.Enabled Then
            slotMOD_Click(sender, e)
        End If
    End Sub



#End Region

End Class
