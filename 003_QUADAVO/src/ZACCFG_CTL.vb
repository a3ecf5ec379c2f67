Imports BEST_LIB
Imports BEST_LIB.Funzioni

''' <summary>
''' Settings panel for one zone card (ZAC A or AB). The MML passed in is handed back unchanged
''' with the result; the SAC gets a name here for the empty slot to the right. The caller decides
''' what to do with them.
''' </summary>
Public Class ZACCFG_CTL

    ''' <summary>
    ''' Working settings. Message and GPI dialog results land in the controls; everything is copied
    ''' into meZAC only by save_state.
    ''' </summary>
    Private meZAC As zac.tZAC
    Private meSAC As sac.tSAC
    Private meMML As mml.tMML

    ''' <summary>
    ''' Music level in dB for each OUT_VOL position 0..14, as in MMLCFG_CTL. Index 0 is -72, the
    ''' mute level.
    ''' </summary>
    Dim musVECT() As SByte = {-72, -32, -24, -16, -8, -7, -6, -5, -4, -3, -2, -1, 0, 2, 4}

    ''' <summary>
    ''' Raised with OK after save_state, or with Cancel without it.
    ''' </summary>
    Public Event result(ByVal dr As DialogResult, ByVal zac As zac.tZAC, ByVal sac As sac.tSAC, ByVal mml As mml.tMML)

    ''' <summary>
    ''' Parameterless constructor: texts and values are left unset. MANUAL_MSG_CONFIG uses it only
    ''' for getWavINFO.
    ''' </summary>
    Sub New()
        InitializeComponent()
    End Sub

    Sub New(ByVal cfgZAC As zac.tZAC, ByVal cfgSAC As sac.tSAC, ByVal cfgMML As mml.tMML)

        InitializeComponent()

        'initialize object passed by parent
        meZAC = cfgZAC
        meSAC = cfgSAC
        meMML = cfgMML

        set_label()
        update_window()
    End Sub

    Sub set_label()
        GRP_INFO.Text = GetMess(124)
        ZAC_BUS_LAB.Text = GetMess(159) & ":"
        ZAC_NAME_LAB.Text = GetMess(144)
        SAC_NAME_LAB.Text = GetMess(79)
        CANC_BUT.Text = GetMess(25)

        GRP_CTRL.Text = GetMess(381)
        EN_LINE_CTRL.Text = GetMess(188)
        EN_SECONDA_LINEA.Text = GetMess(432)
        EN_LINE2_CTRL.Text = GetMess(433)
        AMP_CTRL.Text = GetMess(434)
        EN_MML.Text = GetMess(435)
        SETTINGS_BUT.Text = GetMess(337)

        GRP_AUTOVOL.Text = GetMess(438)
        GRP_MUSIC.Text = GetMess(436)
        EN_MUSIC.Text = GetMess(436)
        MUTE_VOL.Text = GetMess(297)
        GRP_EQ.Text = GetMess(302)

        MSG_GRP.Text = GetMess(437)
        MSG_0_BRW.Text = GetMess(186)
        MSG_1_BRW.Text = GetMess(186)
    End Sub

    Sub update_window()
        ZAC_BUS.Text = meZAC.bus
        ZAC_NAME.Text = meZAC.name
        ' Any value other than exactly "AB" is shown as a plain ZAC, as in ZAC_CONFIG.
        Dim isAB As Boolean = (meZAC.tipo_zac = "AB")
        If isAB Then
            ZAC_TYPE_LAB.Text = labelZACAB
        Else
            ZAC_TYPE_LAB.Text = labelZACA
        End If

        EN_LINE_CTRL.Checked = meZAC.line_ctrl
        ' Only an AB card has a second line.
        EN_SECONDA_LINEA.Enabled = isAB
        EN_LINE2_CTRL.Enabled = isAB
        EN_SECONDA_LINEA.Checked = meZAC.en_seconda_linea And isAB
        EN_LINE2_CTRL.Checked = meZAC.line2_ctrl And isAB
        AMP_CTRL.Checked = meZAC.amp_ctrl
        ' The MML box is offered only on an even slot; the caller adds or removes the MML.
        EN_MML.Enabled = meZAC.abilita_box_mml
        EN_MML.Checked = meZAC.en_mml
        SAC_NAME.Text = meSAC.name
        update_sac()

        LoadAutoVolRadioBut()

        EN_MUSIC.Checked = meZAC.music
        AUX1.Checked = meZAC.aux1
        AUX2.Checked = meZAC.aux2
        AUXL.Checked = meZAC.auxl
        LoadVolume()

        EQ_VOL_PAN.cfgEQ(meZAC.vol, meZAC.bass, meZAC.mid, meZAC.treb, "")

        EN_MSG_0.Checked = meZAC.msg_0.enable
        MSG_0_NAME.Text = meZAC.msg_0.msgfile
        EN_MSG_1.Checked = meZAC.msg_1.enable
        MSG_1_NAME.Text = meZAC.msg_1.msgfile
        ' The second message is a software-key option (see UNL_CFG).
        EN_MSG_1.Enabled = ProjMan.get_swkey_status("ZAC_MSG")
        update_msg()

        PAN_GPI.set_GPI(meZAC.gpi_0, meZAC.gpi_1)
    End Sub

    Sub save_state()
        Dim s As Strutture.audioBUS
        s = EQ_VOL_PAN.getEQ

        meZAC.name = ZAC_NAME.Text
        meZAC.line_ctrl = EN_LINE_CTRL.Checked
        meZAC.en_seconda_linea = EN_SECONDA_LINEA.Checked
        meZAC.line2_ctrl = EN_LINE2_CTRL.Checked
        meZAC.amp_ctrl = AMP_CTRL.Checked
        meZAC.en_mml = EN_MML.Checked

        SaveAutoVolRadioBut()

        meZAC.music = EN_MUSIC.Checked
        meZAC.aux1 = AUX1.Checked
        meZAC.aux2 = AUX2.Checked
        meZAC.auxl = AUXL.Checked
        meZAC.music_vol = CInt(VOL_NUM.Value)

        meZAC.vol = s.vol
        meZAC.bass = s.bass
        meZAC.mid = s.mid
        meZAC.treb = s.treb

        meZAC.msg_0.enable = EN_MSG_0.Checked
        meZAC.msg_0.msgfile = MSG_0_NAME.Text
        meZAC.msg_1.enable = EN_MSG_1.Checked
        meZAC.msg_1.msgfile = MSG_1_NAME.Text

        meZAC.gpi_0 = PAN_GPI.getGPI(0)
        meZAC.gpi_1 = PAN_GPI.getGPI(1)
    End Sub

    ''' <summary>
    ''' The callers put a named SAC in the slot to the right, replacing what is there, so a name
    ''' is taken only when that slot is empty (GetNextMML gave the MML the name "") and the MML
    ''' box, which would put an MML there, is off.
    ''' </summary>
    Sub update_sac()
        SAC_NAME.Enabled = Not IsNothing(meMML.name) AndAlso meMML.name = "" AndAlso Not EN_MML.Checked
    End Sub

    Private Sub EN_MML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EN_MML.CheckedChanged
        update_sac()
    End Sub

    Public Sub ok_pressed()
        save_state()
        ' A new SAC for the slot to the right, its master being this ZAC ("x:y:n" gives
        ' "x:y:n+1"); autovol is the same bit the compiler sets for the ZAC's auto volume.
        If SAC_NAME.Enabled And SAC_NAME.Text <> "" Then
            Dim b As String() = meZAC.bus.Split(":")
            meSAC.name = SAC_NAME.Text
            meSAC.slotZac = meZAC.bus
            meSAC.fakeBus = b(0) & ":" & b(1) & ":" & (CInt(b(2)) + 1).ToString
            meSAC.autovol = meZAC.auto_vol > 0
        End If
        RaiseEvent result(Windows.Forms.DialogResult.OK, meZAC, meSAC, meMML)
    End Sub

#Region "AUTO VOLUME"
    Public Sub LoadAutoVolRadioBut()
        ' Checked first so any auto_vol other than 3, 6 or 9 shows as 0 dB, as in SACCFG_CTL.
        AUTOVOL_0.Checked = True
        If meZAC.auto_vol = 3 Then
            AUTOVOL_3.Checked = True
        ElseIf meZAC.auto_vol = 6 Then
            AUTOVOL_6.Checked = True
        ElseIf meZAC.auto_vol = 9 Then
            AUTOVOL_9.Checked = True
        End If
    End Sub

    Public Sub SaveAutoVolRadioBut()
        If AUTOVOL_0.Checked = True Then
            meZAC.auto_vol = 0
        ElseIf AUTOVOL_3.Checked = True Then
            meZAC.auto_vol = 3
        ElseIf AUTOVOL_6.Checked = True Then
            meZAC.auto_vol = 6
        ElseIf AUTOVOL_9.Checked = True Then
            meZAC.auto_vol = 9
        End If
    End Sub
#End Region

#Region "MUSICA"
    Sub LoadVolume()
        ' A stored value outside -72..4 makes NumericUpDown throw.
        VOL_NUM.Value = CDec(meZAC.music_vol)
        ' A stored -72 is loaded as mute.
        If Me.VOL_NUM.Value = -72 Then
            Me.MUTE_VOL.Checked = True
        End If
        ' Called directly so OUT_VOL follows the loaded value.
        VOL_NUM_ValueChanged(Nothing, Nothing)
    End Sub

    Private Sub OUT_VOL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OUT_VOL.ValueChanged
        VOL_NUM.Value = musVECT(OUT_VOL.Value)
        If Me.VOL_NUM.Value = -72 Then
            Me.MUTE_VOL.Checked = True
        End If
    End Sub

    Private Sub VOL_NUM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VOL_NUM.ValueChanged
        ' While muted, OUT_VOL keeps its position so unmuting can restore it.
        If Me.MUTE_VOL.Checked Then
            Return
        End If
        ' Moving up picks the first step at or above the value, moving down the last step at or
        ' below, as in MMLCFG_CTL.
        If Me.VOL_NUM.Value > musVECT(OUT_VOL.Value) Then
            For index As Integer = 0 To musVECT.Length - 1
                If musVECT(index) >= VOL_NUM.Value Then
                    OUT_VOL.Value = index
                    Return
                End If
            Next
        ElseIf Me.VOL_NUM.Value < musVECT(OUT_VOL.Value) Then
            For index As Integer = 0 To musVECT.Length - 1
                If musVECT(musVECT.Length - 1 - index) <= VOL_NUM.Value Then
                    OUT_VOL.Value = musVECT.Length - 1 - index
                    Return
                End If
            Next
        End If
    End Sub

    Private Sub MUTE_VOL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MUTE_VOL.CheckedChanged
        If MUTE_VOL.Checked Then
            Me.VOL_NUM.Value = -72
            Me.OUT_VOL.Enabled = False
            Me.VOL_NUM.Enabled = False
            Me.MUTE_LAB.Visible = True
            Me.VOL_NUM.Visible = False
        Else
            ' Position 0 is -72, so unmuting moves to position 1 (-32).
            If Me.OUT_VOL.Value = 0 Then Me.OUT_VOL.Value = 1
            VOL_NUM.Value = musVECT(OUT_VOL.Value)
            Me.VOL_NUM.Visible = True
            Me.OUT_VOL.Enabled = True
            Me.VOL_NUM.Enabled = True
            Me.MUTE_LAB.Visible = False
        End If
    End Sub
#End Region

#Region "MESSAGGI"
    Sub update_msg()
        MSG_0_BRW.Enabled = EN_MSG_0.Checked
        MSG_1_BRW.Enabled = EN_MSG_1.Checked And EN_MSG_1.Enabled
    End Sub

    Private Sub EN_MSG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EN_MSG_0.Click, EN_MSG_1.Click
        ' The message number is the last "_" part of the name, "EN_MSG_1" gives 1.
        Dim msgID As Integer = CInt(sender.Name.ToString.Split("_").Last)
        Dim msgNAME As TextBox = CType(MSG_GRP.Controls(String.Format("MSG_{0}_NAME", msgID)), TextBox)
        ' Switching a message on with no file opens the chooser; cancelling it switches the
        ' message off again.
        If CType(sender, CheckBox).Checked And msgNAME.Text = "" Then
            msgNAME.Text = getWavINFO("")
            CType(sender, CheckBox).Checked = (msgNAME.Text <> "")
        End If
        update_msg()
    End Sub

    Private Sub MSG_BRW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSG_0_BRW.Click, MSG_1_BRW.Click
        ' "MSG_1_BRW" gives 1.
        Dim msgID As Integer = CInt(sender.Name.ToString.Split("_")(1))
        Dim msgNAME As TextBox = CType(MSG_GRP.Controls(String.Format("MSG_{0}_NAME", msgID)), TextBox)
        Dim msgFILE As String = getWavINFO(msgNAME.Text)
        ' Cancelling keeps the previous file.
        If msgFILE <> "" Then msgNAME.Text = msgFILE
    End Sub

    ''' <summary>
    ''' Opens the chooser on the ZAC message repository with thisFILE selected. Returns the chosen
    ''' mnemokey, or "" on cancel.
    ''' </summary>
    Public Function getWavINFO(ByVal thisFILE As String) As String
        Dim rp As sd.tREPO = ProjMan.get_repo(BEST_H.RepoType.ZAC_REPO)
        Dim WAV_CONF As New WAV_CONFIG(rp, thisFILE)

        getWavINFO = ""
        If WAV_CONF.ShowDialog = Windows.Forms.DialogResult.OK Then
            getWavINFO = WAV_CONF.getWAV
        End If

        WAV_CONF.Dispose()
    End Function
#End Region

#Region "CLICK_MANAGEMENT"
    Private Sub SETTINGS_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SETTINGS_BUT.Click
        Dim zacDEF As New DefaultZac(meZAC.settings, False)
        If zacDEF.ShowDialog() = Windows.Forms.DialogResult.OK Then
            meZAC.settings = zacDEF.getSettings()
        End If
        zacDEF.Dispose()
    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        ok_pressed()
    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        ' No save_state here, so the edits are dropped; only DefaultZac results already in meZAC
        ' are passed.
        RaiseEvent result(Windows.Forms.DialogResult.Cancel, meZAC, meSAC, meMML)
    End Sub
#End Region

End Class
