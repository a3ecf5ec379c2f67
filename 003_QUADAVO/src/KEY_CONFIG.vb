' Provides a dialog that edits one keyboard key (kbd.tKey). It edits the key's name, alarm flag,
' priority, destination, play mode and a sequence of three audio steps, then writes them back into
' the key's exec pack. The constructor fills AUDIO_0 from the key type and selects the stored step
' 0. That selection cascades through the SelectedIndexChanged handlers, which rebuild and
' preselect AUDIO_1 from step 0 and AUDIO_2 from step 1, and switch the loop panel and info
' buttons. The info array holds per-step extra data shared by the loaders, the info buttons and
' getAudio. On OK, checkPACK copies the form into meKEY, derives the key type and validates; the
' caller learns the outcome from DialogResult (OK, Cancel, or Abort after deletion) and reads the
' key through returnKEY.
Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports BEST_LIB.exec_pack
Imports BEST_LIB.Funzioni
Imports BEST_LIB.zac

Public Class KEY_CONFIG
    ''' <summary>
    ''' Key being edited; every loader reads it, and checkPACK writes the form back into it before
    ''' returnKEY hands it out.
    ''' </summary>
    Private meKEY As kbd.tKey
    ''' <summary>
    ''' Extra data for steps 0 to 2, indexed like AUDIO_0 to AUDIO_2: a file name chosen through
    ''' WAV_CONFIG, or the 1 or 0 that setAUDIO0PAN writes for IRTX and GPIO_open, which checkPACK
    ''' reads back through Val.
    ''' </summary>
    Dim info(2) As String
    ''' <summary>
    ''' Set only by setAllChime; once True, setAUDIO0 no longer rebuilds AUDIO_0 and setAUDIO0PAN
    ''' returns without touching the panels.
    ''' </summary>
    Dim isAllChimeSelected As Boolean = False

    Sub New(ByVal cfgK As kbd.tKey)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        KEY_ID_LAB.Text = GetMess(154) & " "
        AUDIOSEQ_GRP.Text = GetMess(207)
        INFO_AUDIO_0.Text = GetMess(205)
        INFO_AUDIO_1.Text = GetMess(205)
        INFO_AUDIO_2.Text = GetMess(205)
        PTY_GRP.Text = GetMess(209)
        KEY_CANC_BUT.Text = GetMess(25)
        TIMES_LAB_GPI_1.Text = GetMess(317)
        PLAYTIME.Text = GetMess(318)
        PLAYLOOP_0.Text = GetMess(319)
        GEN_SND.Text = GetMess(210)
        alarmCHECK.Text = GetMess(161)
        DEF_DEST_LAB.Text = GetMess(120) & ":"
        DEL_BUT.Text = GetMess(109)
        Text = GetMess(53)
        Location = New Point(0, 0)
        ' The key must be stored before the four calls below, since each of them reads meKEY.
        Me.meKEY = cfgK

        ' setAUDIO0 must run before configure_soundpack, because selecting the stored step 0 needs
        ' the AUDIO_0 entries to exist.
        setAUDIO0()
        EnableControls()
        Me.configure_soundpack()
        Me.set_image()

    End Sub

    Public Function returnKEY() As kbd.tKey
        Return Me.meKEY
    End Function

    ''' <summary>
    ''' Fills AUDIO_0 with the step-0 choices for the key type. Net-file and command keys get the
    ''' full command list, but all three lists are disabled, so their stored steps are only shown.
    ''' DIAL and every other type get only CH_Exec and SpeechOrMicro, with the lists editable.
    ''' </summary>
    Public Sub setAUDIO0()
        If Not isAllChimeSelected Then
            AUDIO_0.Items.Clear()
            If meKEY.type = KeyType.NET_file_start Or meKEY.type = KeyType.Commands Then
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.SpeechOrMicro))
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.REC_start_ETH))
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.REC_stop_file_ETH))
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.KBD_lock))
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.GPIO_close))
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.SPEAKER))
                AUDIO_0.Enabled = False
                AUDIO_1.Enabled = False
                AUDIO_2.Enabled = False
            ElseIf meKEY.type = KeyType.DIAL Then
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.SpeechOrMicro))
                AUDIO_0.Enabled = True
                AUDIO_1.Enabled = True
                AUDIO_2.Enabled = True
            Else
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
                AUDIO_0.Items.Add(convert_audio_names_type(AudioType.SpeechOrMicro))
                AUDIO_0.Enabled = True
                AUDIO_1.Enabled = True
                AUDIO_2.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' VB's And binds tighter than Or, so this reads NET_file_start Or Commands Or (DIAL And step 0
    ''' is REC_start_ETH). Or does not short-circuit, so the payload cast to soundPak runs for every
    ''' key type. Example: a Commands key is locked whatever its steps, while a DIAL key stays
    ''' editable unless step 0 is REC_start_ETH.
    ''' </summary>
    Sub EnableControls()
        If meKEY.type = KeyType.NET_file_start _
            Or meKEY.type = KeyType.Commands _
            Or meKEY.type = KeyType.DIAL _
            And (CType(meKEY.exPACK.payload, soundPak).seq(0).type = AudioType.REC_start_ETH) Then

            GEN_SND.Enabled = False
            PTY_GRP.Enabled = False
            AUDIOSEQ_GRP.Enabled = False
            DEL_BUT.Enabled = False
            KEY_CANC_BUT.Enabled = False

        Else
            GEN_SND.Enabled = True
            PTY_GRP.Enabled = True
            AUDIOSEQ_GRP.Enabled = True
            DEL_BUT.Enabled = True
            KEY_CANC_BUT.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Picks the button picture from the key type; a net-file key picks it from step 0. When step 0
    ''' is neither REC type, or the type has no case, the current image stays.
    ''' </summary>
    Sub set_image()
        Select Case meKEY.type
            Case KeyType.push
                KEY_IMG.Image = My.Resources.BUT_DN
            Case KeyType.GROUP
                KEY_IMG.Image = My.Resources.BUT_GRP
            Case KeyType.MICROPHONE
                KEY_IMG.Image = My.Resources.BUT_MIC
            Case KeyType.WAVE
                KEY_IMG.Image = My.Resources.BUT_WAV
            Case KeyType.ALARM
                KEY_IMG.Image = My.Resources.BUT_ALM
            Case KeyType.NET_file_start
                Dim seq = CType(meKEY.exPACK.payload, soundPak).seq
                Dim ok_seq = seq(0)
                If ok_seq.type = AudioType.REC_start_ETH Then
                    KEY_IMG.Image = My.Resources.BUT_ETH
                ElseIf ok_seq.type = AudioType.REC_stop_file_ETH Then

                    KEY_IMG.Image = My.Resources.BUT_FILE_ETH
                End If
            Case KeyType.Commands
                KEY_IMG.Image = My.Resources.BUT_COMMANDS
            Case KeyType.DIAL
                KEY_IMG.Image = My.Resources.btnDIAL
        End Select
    End Sub

    ''' <summary>
    ''' Loads the name and alarm flag for every pack, and the sequence, priority, destination and
    ''' play mode only for SND_onoff packs. Selecting step 0 raises AUDIO_0_SelectedIndexChanged,
    ''' which rebuilds AUDIO_1 and AUDIO_2 and preselects steps 1 and 2 before this call goes on.
    ''' </summary>
    Sub configure_soundpack()
        PE_NAME.Text = meKEY.exPACK.name
        alarmCHECK.Checked = meKEY.exPACK.isALARM
        If meKEY.exPACK.type = PackType.SND_onoff Then
            setAudioPak(CType(meKEY.exPACK.payload, soundPak).seq, 0)
            edit_priority_radio()
            edit_destination_list()
            edit_playmode(CType(meKEY.exPACK.payload, soundPak).playmode)
        End If
    End Sub

    ''' <summary>
    ''' Selects the stored type of step i in its list, then copies its info into info(i). The copy
    ''' comes after the selection, so a default that the selection handlers write into info(0) is
    ''' replaced by the stored value. The index must be 0 to 2, since seq and info are indexed even
    ''' when no case matches.
    ''' </summary>
    Sub setAudioPak(ByVal seq() As audioInfo, ByVal i As Integer)
        Select Case i
            Case 0
                Me.AUDIO_0.SelectedItem = convert_audio_names_type(seq(0).type)
            Case 1
                Me.AUDIO_1.SelectedItem = convert_audio_names_type(seq(1).type)
            Case 2
                Me.AUDIO_2.SelectedItem = convert_audio_names_type(seq(2).type)
        End Select
        info(i) = seq(i).info
    End Sub

    ''' <summary>
    ''' Loads all three steps at once: a non-empty seq must hold at least three entries, and an
    ''' empty one changes nothing.
    ''' </summary>
    Sub setAudioPak(ByVal seq() As audioInfo)
        If seq.Count > 0 Then
            Me.AUDIO_0.SelectedItem = convert_audio_names_type(seq(0).type)
            Me.AUDIO_1.SelectedItem = convert_audio_names_type(seq(1).type)
            Me.AUDIO_2.SelectedItem = convert_audio_names_type(seq(2).type)
            info(0) = seq(0).info
            info(1) = seq(1).info
            info(2) = seq(2).info
        End If
    End Sub

    ''' <summary>
    ''' Play mode encoding shared with get_sound_pack: a positive value is a repeat count, and zero
    ''' or less means loop. Example: 3 checks PLAYTIME with PLAY_TIMES at 3, while 0 checks
    ''' PLAYLOOP_0. The 0 assignments convert to False.
    ''' </summary>
    Sub edit_playmode(ByVal playmode As Integer)
        If playmode > 0 Then
            PLAYLOOP_0.Checked = 0
            PLAY_TIMES.Value = playmode
            PLAYTIME.Checked = True
        Else
            PLAYLOOP_0.Checked = True
            PLAYTIME.Checked = 0
        End If
    End Sub

    ''' <summary>
    ''' Group, dial, net-file and command keys get one fixed, disabled entry: ALL, DIALER or the
    ''' stored destination. Other keys list every bus item whose description lacks talk_to_all and
    ''' select the one whose key equals the stored destination.
    ''' </summary>
    Sub edit_destination_list()
        DEF_DEST_LIST.Items.Clear()
        If meKEY.type = KeyType.GROUP Then
            DEF_DEST_LIST.Items.Add("ALL")
            DEF_DEST_LIST.SelectedIndex = 0
            DEF_DEST_LIST.Enabled = False
        ElseIf meKEY.type = KeyType.DIAL Then
            DEF_DEST_LIST.Items.Add("DIALER")
            DEF_DEST_LIST.SelectedIndex = 0
            DEF_DEST_LIST.Enabled = False
        ElseIf meKEY.type = KeyType.NET_file_start _
            Or meKEY.type = KeyType.Commands Then
            DEF_DEST_LIST.Items.Add(meKEY.exPACK.destination)
            DEF_DEST_LIST.SelectedIndex = 0
            DEF_DEST_LIST.Enabled = False
        Else
            Dim all_possible_destinations As List(Of Strutture.BusItem) = ProjMan.all_possible_destinations
            For d = 0 To all_possible_destinations.Count - 1
                If all_possible_destinations(d).description.Contains("talk_to_all") = False Then
                    DEF_DEST_LIST.Items.Add(all_possible_destinations(d).description)
                    If all_possible_destinations(d).key = meKEY.exPACK.destination Then 'ho trovato la destinazione
                        ' The whole list is scanned for the matching description, so if several
                        ' entries share that text the last one ends up selected.
                        For n = 0 To DEF_DEST_LIST.Items.Count - 1
                            If all_possible_destinations(d).description = DEF_DEST_LIST.Items(n) Then
                                DEF_DEST_LIST.SelectedIndex = n
                            End If
                        Next

                    End If
                End If
            Next
        End If
    End Sub

    Private Sub OK_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_BUT.Click
        save_state()
    End Sub

    ''' <summary>
    ''' Takes the priority from the third underscore-separated part of the checked radio's name, so
    ''' KEY_PTY_3 gives 3. With no radio checked, the result stays 10.
    ''' </summary>
    Function get_radio_priority() As Integer
        Dim pty = 10
        For Each ctrl As Control In Me.PTY_GRP.Controls
            If ( _
                TypeOf ctrl Is RadioButton _
                AndAlso _
                CType(ctrl, RadioButton).Checked = True) _
            Then
                pty = CType(ctrl.Name.Split("_"c)(2), Integer)
            End If
        Next
        Return pty
    End Function

    ''' <summary>
    ''' A radio named KEY_PTY_ plus the stored priority must exist, otherwise to_be_checked is
    ''' Nothing and the next line throws. Removing and re-adding the radio moves it to the end of
    ''' PTY_GRP.Controls.
    ''' </summary>
    Sub edit_priority_radio()
        Dim to_be_checked = CType(Me.PTY_GRP.Controls("KEY_PTY_" & meKEY.exPACK.priority), RadioButton) 'trovo l'indice con la stessa priority del pacchetto
        to_be_checked.Checked = True 'seleziono il radio button dell'indice
        Me.PTY_GRP.Controls.RemoveByKey("KEY_PTY_" & meKEY.exPACK.priority.ToString) 'rimuovo dalla posizione in cui era il controllo RADIOBUTTON
        Me.PTY_GRP.Controls.Add(to_be_checked) 'riaggiungo il controllo RADIOBUTTON
    End Sub

    ''' <summary>
    ''' Only when checkPACK succeeds does it bump the global totPEID counter and set DialogResult
    ''' OK, which closes a form shown with ShowDialog. On failure the form stays open, with the
    ''' faulty controls marked red.
    ''' </summary>
    Sub save_state()
        If checkPACK() Then
            totPEID += 1
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox(GetMess(52), MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' meKEY is not rewritten here, but it still holds anything an earlier failed OK wrote, because
    ''' checkPACK writes before it validates.
    ''' </summary>
    Private Sub KBD_CANC_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KEY_CANC_BUT.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Inverse of edit_playmode: loop gives playmode 0, otherwise the PLAY_TIMES count; the steps
    ''' come from getAudio.
    ''' </summary>
    Function get_sound_pack() As exec_pack.soundPak
        Dim tmp As exec_pack.soundPak
        If PLAYLOOP_0.Checked Then
            tmp.playmode = 0
        Else
            tmp.playmode = Convert.ToInt32(PLAY_TIMES.Value)
        End If

        tmp.seq = getAudio()
        Return tmp
    End Function

    ''' <summary>
    ''' Always returns three steps. Each starts from initINFOTYPE defaults and takes its type and
    ''' info(i) only when its list has a selection, so an unselected list leaves that step at its
    ''' defaults.
    ''' </summary>
    Function getAudio() As exec_pack.audioInfo()
        Dim tmp(2) As exec_pack.audioInfo
        Dim temp_audio As exec_pack.audioInfo

        For i = 0 To 2
            temp_audio = New exec_pack.audioInfo
            temp_audio.initINFOTYPE()
            ' Lists are found by name inside AUDIOSEQ_GRP, so they must stay ListBoxes named
            ' AUDIO_0 to AUDIO_2 in that group.
            For Each temp_ctrl As ListBox In Me.AUDIOSEQ_GRP.Controls.OfType(Of ListBox)()
                If temp_ctrl.Name = "AUDIO_" & i.ToString Then
                    If temp_ctrl.SelectedIndex > -1 Then
                        temp_audio.type = convert_audio_type_names(temp_ctrl.SelectedItem.ToString)
                        temp_audio.info = info(i)
                    End If
                End If
            Next
            tmp(i) = temp_audio

        Next

        Return tmp
    End Function

    Function extType(ByVal nType As String) As String
        Return nType
    End Function

    ''' <summary>
    ''' Steps 1 and 2 depend on step 0, so both lists are cleared first. setupAUDIO1 refills
    ''' AUDIO_1, and its selection cascades into AUDIO_2. Then the step-1 type stored in the key's
    ''' payload, not the form's, is reselected.
    ''' </summary>
    Private Sub AUDIO_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles AUDIO_0.SelectedIndexChanged
        Dim lSender = CType(sender, ListBox)
        AUDIO_1.Items.Clear()
        AUDIO_2.Items.Clear()
        If lSender.SelectedIndex >= 0 Then
            Dim audioTYPE = setAUDIO0PAN()
            setupAUDIO1(audioTYPE)
            setAudioPak(meKEY.exPACK.payload.seq, 1)
        End If
    End Sub

    ''' <summary>
    ''' Returns the step-0 type and, outside all-chime mode, sets the loop panel and step-0 info
    ''' button for it. SpeechOrMicro, REC_start_ETH and REC_start_LOC set PLAY_TIMES to 1 and
    ''' disable the loop panel. IRTX writes 1 and GPIO_open writes 0 into info(0), the message index
    ''' checkMSG later tests. Types without a case leave the controls as they are.
    ''' </summary>
    Function setAUDIO0PAN() As AudioType
        Dim a0 = convert_audio_type_names(AUDIO_0.SelectedItem.ToString)
        If Me.isAllChimeSelected Then Return a0
        Select Case a0
            Case AudioType.CH_Exec 'sequenza sonora semplice, da poter ciclare
                LOOP_PAN.Enabled = True
                INFO_AUDIO_0.Enabled = True
            Case AudioType.REC_stop_file_ETH
                LOOP_PAN.Enabled = True
                INFO_AUDIO_0.Enabled = True
            Case AudioType.SpeechOrMicro
                'autoloop
                PLAYTIME.Checked = True
                ' Changing PLAY_TIMES raises PLAY_TIMES_ValueChanged, which also checks PLAYTIME.
                PLAY_TIMES.Value = 1
                'nn sceglie, quindi niente ripetizioni e infobut
                LOOP_PAN.Enabled = False
                INFO_AUDIO_0.Enabled = False
            Case AudioType.IRTX 'invio commando su cui c'è load in time
                LOOP_PAN.Enabled = True
                INFO_AUDIO_0.Enabled = False
                info(0) = 1
            Case AudioType.GPIO_open 'invio commando, nn c'è time 
                LOOP_PAN.Enabled = True
                INFO_AUDIO_0.Enabled = False
                info(0) = 0
            Case AudioType.REC_start_ETH 'commando invia file via eth
                PLAYTIME.Checked = True
                PLAY_TIMES.Value = 1
                LOOP_PAN.Enabled = False
                INFO_AUDIO_0.Enabled = False
            Case AudioType.REC_start_LOC
                ' PLAYLOOP_0 is checked before PLAY_TIMES is set; if the count actually changes,
                ' the ValueChanged handler then checks PLAYTIME.
                PLAYLOOP_0.Checked = True
                PLAY_TIMES.Value = 1
                LOOP_PAN.Enabled = False
                INFO_AUDIO_0.Enabled = False
        End Select
        Return a0
    End Function

    ''' <summary>
    ''' Index 0 is always the GetMess(211) entry. After CH_Exec both sound types follow, after
    ''' SpeechOrMicro only CH_Exec, and after the command or recording cases nothing, with the list
    ''' disabled. With setupAUDIO2, the lists offer SpeechOrMicro for at most one step.
    ''' </summary>
    Sub setupAUDIO1(ByVal a0TYPE As AudioType)
        AUDIO_1.Items.Add(GetMess(211))
        Select Case a0TYPE
            'AUDIO 0 == CH
            Case AudioType.CH_Exec
                AUDIO_1.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
                AUDIO_1.Items.Add(convert_audio_names_type(AudioType.SpeechOrMicro))
                AUDIO_1.Enabled = True
                'AUDIO 0 == trk_voc
            Case AudioType.SpeechOrMicro
                AUDIO_1.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
                AUDIO_1.Enabled = True
            Case AudioType.GPIO_open, AudioType.IRTX, AudioType.REC_start_ETH, AudioType.REC_start_LOC
                'audio0 ==commando o audio0 ==file eth
                AUDIO_1.Enabled = False
        End Select
        ' The list was just cleared, so selecting index 0 changes the selection and raises
        ' AUDIO_1_SelectedIndexChanged, which fills AUDIO_2.
        AUDIO_1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' A sound in step 1 forces a single play and disables the loop panel; only CH_Exec enables the
    ''' step-1 file button. Any other entry disables that button and reruns setAUDIO0PAN, so the
    ''' panel follows step 0 again. Then AUDIO_2 is rebuilt and the stored step 2 is reselected.
    ''' </summary>
    Private Sub AUDIO_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUDIO_1.SelectedIndexChanged
        Dim lSender = CType(sender, ListBox)
        If lSender.SelectedIndex >= 0 Then
            Dim a0 = convert_audio_type_names(AUDIO_1.SelectedItem.ToString)
            Select Case a0
                Case AudioType.CH_Exec
                    INFO_AUDIO_1.Enabled = True
                    PLAYTIME.Checked = True
                    PLAY_TIMES.Value = 1
                    LOOP_PAN.Enabled = False
                Case AudioType.SpeechOrMicro
                    PLAYTIME.Checked = True
                    PLAY_TIMES.Value = 1
                    LOOP_PAN.Enabled = False
                    INFO_AUDIO_1.Enabled = False
                Case Else
                    INFO_AUDIO_1.Enabled = False
                    'setup_necessario per un problema che si presenta in fase di caricamento del pacchetto dsk in cui il caricamento della schermata pty_conf precede le infoTime e dagli A0,A1 
                    Call setAUDIO0PAN()
            End Select
            setupAUDIO2(CType(a0, String))
            setAudioPak(meKEY.exPACK.payload.seq, 2)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for step 2: after CH_Exec it offers CH_Exec, plus SpeechOrMicro only when step
    ''' 0 is not SpeechOrMicro; after SpeechOrMicro it offers only CH_Exec. The CH_Exec case reads
    ''' AUDIO_0.SelectedItem, so step 0 must be selected by then. Selecting index 0 raises
    ''' AUDIO_2_SelectedIndexChanged.
    ''' </summary>
    Sub setupAUDIO2(ByVal a1TYPE As String)
        AUDIO_2.Items.Clear()
        AUDIO_2.Items.Add(GetMess(211))
        Select Case a1TYPE
            Case AudioType.CH_Exec
                AUDIO_2.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
                If Not convert_audio_type_names(AUDIO_0.SelectedItem.ToString) = AudioType.SpeechOrMicro Then AUDIO_2.Items.Add(convert_audio_names_type(AudioType.SpeechOrMicro)) 'solo se il primo audio_0 nn e' trk_voc
                AUDIO_2.Enabled = True
            Case AudioType.SpeechOrMicro
                AUDIO_2.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
                AUDIO_2.Enabled = True
            Case AudioType.REC_start_ETH, AudioType.REC_start_LOC
                AUDIO_2.Enabled = False
        End Select
        AUDIO_2.SelectedIndex = 0
    End Sub

    Private Sub KEY_NAME_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PE_NAME.TextChanged
        ' Only spaces are stripped: a name of two spaces disables OK, while " a " enables it.
        OK_BUT.Enabled = PE_NAME.Text.Replace(" ", "").Length > 0
    End Sub

    ''' <summary>
    ''' CH_Exec in step 2 enables its file button. SpeechOrMicro forces a single play and disables
    ''' the loop panel and the button. Any other entry disables the button.
    ''' </summary>
    Private Sub AUDIO_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUDIO_2.SelectedIndexChanged
        Dim lSender = CType(sender, ListBox)
        If lSender.SelectedIndex < 0 Then Exit Sub
        Select Case convert_audio_type_names(AUDIO_2.SelectedItem.ToString)
            Case AudioType.CH_Exec
                INFO_AUDIO_2.Enabled = True
            Case AudioType.SpeechOrMicro
                PLAYTIME.Checked = True
                PLAY_TIMES.Value = 1
                LOOP_PAN.Enabled = False
                INFO_AUDIO_2.Enabled = False
            Case Else
                INFO_AUDIO_2.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves all three info buttons. The slot is the third underscore part of the
    ''' button name, so INFO_AUDIO_2 updates info(2). The current value is passed to the dialog as
    ''' its starting file.
    ''' </summary>
    Private Sub infobut_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INFO_AUDIO_1.Click, INFO_AUDIO_2.Click, INFO_AUDIO_0.Click
        Dim lSender = DirectCast(sender, Button)
        Dim pos = CInt(lSender.Name.Split("_"c)(2))
        ' A cancelled dialog returns an empty string, which replaces the slot's earlier info, and
        ' checkPACK then flags a CH_Exec step with empty info.
        info(pos) = getWavINFO(info(pos))
    End Sub

    ''' <summary>
    ''' Opens WAV_CONFIG on the ETH repository with thisFILE. It returns getWAV only on OK and an
    ''' empty string otherwise, and disposes the dialog in both cases.
    ''' </summary>
    Function getWavINFO(ByVal thisFILE As String) As String
        Dim REPO = ProjMan.get_repo(RepoType.ETH)
        Dim wavConf = New WAV_CONFIG(REPO, thisFILE)
        Dim my_MSG = ""
        If wavConf.ShowDialog = DialogResult.OK Then
            my_MSG = wavConf.getWAV()
        End If
        wavConf.Dispose()
        Return my_MSG
    End Function

    Private Sub PLAY_TIMES_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PLAY_TIMES.ValueChanged
        ' Any change of the count, whether by the user or by the handlers above, switches the play
        ' mode to counted play.
        PLAYTIME.Checked = True
    End Sub

    Private Sub DEL_BUT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DEL_BUT.Click
        ' Deletion needs confirmation; answering Cancel does nothing.
        If MsgBox(GetMess(107), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then deleteME()
    End Sub

    ''' <summary>
    ''' DeleteKey acts on meKEY, and DialogResult Abort lets the caller tell this outcome apart from
    ''' OK and Cancel.
    ''' </summary>
    Sub deleteME()
        meKEY.DeleteKey()
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    ''' <summary>
    ''' GROUP and DIAL keys keep their type. Otherwise a checked alarm box wins, then the steps in
    ''' the payload, which checkPACK has just replaced with the form's sequence. Tests run in order,
    ''' so SpeechOrMicro beats CH_Exec: CH_Exec, SpeechOrMicro, none gives MICROPHONE.
    ''' REC_stop_file_ETH and the command types count only in step 0, and anything else becomes
    ''' push.
    ''' </summary>
    Function get_key_type() As KeyType
        If meKEY.type = KeyType.GROUP Then
            Return KeyType.GROUP
        ElseIf meKEY.type = KeyType.DIAL Then
            Return KeyType.DIAL
        ElseIf alarmCHECK.Checked Then
            Return KeyType.ALARM
        Else
            Dim seq = CType(meKEY.exPACK.payload, soundPak).seq
            If seq(0).type = AudioType.SpeechOrMicro Or _
                seq(1).type = AudioType.SpeechOrMicro Or _
                seq(2).type = AudioType.SpeechOrMicro Then
                Return KeyType.MICROPHONE
            ElseIf seq(0).type = AudioType.CH_Exec Or _
                    seq(1).type = AudioType.CH_Exec Or _
                    seq(2).type = AudioType.CH_Exec Then
                Return KeyType.WAVE
            ElseIf seq(0).type = AudioType.REC_start_ETH Or seq(1).type = AudioType.REC_start_ETH Or seq(2).type = AudioType.REC_start_ETH Then
                Return KeyType.NET_file_start
            ElseIf seq(0).type = AudioType.REC_stop_file_ETH Then
                Return KeyType.NET_file_start

            ElseIf seq(0).type = AudioType.KBD_lock Or _
             seq(0).type = AudioType.GPIO_close Or _
             seq(0).type = AudioType.SPEAKER Then
                Return KeyType.Commands
            Else
                Return KeyType.push
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes every form value into meKEY first, then validates. Each check only clears the result
    ''' and colors its controls, so all problems are marked in one pass. meKEY keeps the written
    ''' values even when the result is False. onlycheck suppresses only the GPIO/IRTX message box.
    ''' </summary>
    Function checkPACK(Optional ByVal onlycheck As Boolean = False) As Boolean
        checkPACK = True
        meKEY.exPACK.priority = get_radio_priority()
        meKEY.exPACK.payload = get_sound_pack()
        meKEY.exPACK.isALARM = alarmCHECK.Checked
        meKEY.exPACK.name = PE_NAME.Text
        meKEY.type = get_key_type()
        ' Only MICROPHONE keys get ONOFF; every other type, derived or kept, gets PTT.
        If meKEY.type = KeyType.MICROPHONE Then
            meKEY.exPACK.ex_mode = "ONOFF"
        Else
            meKEY.exPACK.ex_mode = "PTT"
        End If
        If meKEY.type = KeyType.DIAL Then
            ' DIAL keys skip the list and get the fixed destination F:F:F.
            meKEY.exPACK.destination = "F:F:F"
        ElseIf DEF_DEST_LIST.SelectedItem = "" Then
            checkPACK = False
            DEF_DEST_LAB.ForeColor = Color.Red
        Else
            DEF_DEST_LAB.ForeColor = Color.Black
            ' Keeps the text before the first hyphen, without spaces: "A 1 - Hall" gives "A1". ALL
            ' and DIALER have no hyphen and pass through whole.
            meKEY.exPACK.destination = DEF_DEST_LIST.SelectedItem.ToString().Split("-"c)(0).Replace(" ", "")
        End If

        ' A CH_Exec step needs info, the file picked with its info button. The same rule is
        ' repeated below for steps 1 and 2.
        If meKEY.exPACK.payload.seq(0).type = AudioType.CH_Exec And meKEY.exPACK.payload.seq(0).info = "" Then
            AUDIO_0.ForeColor = Color.Red
            INFO_AUDIO_0.ForeColor = Color.Red
            checkPACK = False
        Else
            AUDIO_0.ForeColor = Color.Black
            INFO_AUDIO_0.ForeColor = Color.Black
        End If
        If meKEY.exPACK.payload.seq(0).type = AudioType.GPIO_open _
            Or meKEY.exPACK.payload.seq(0).type = AudioType.IRTX Then

            ' Val turns the 0 or 1 that setAUDIO0PAN wrote back into the message index; info(0) is
            ' the same value getAudio copied into step 0.
            If Not checkMSG(meKEY.exPACK.destination, meKEY.exPACK.payload.seq(0).type, CType(Val(info(0)), Integer)) Then
                AUDIO_0.ForeColor = Color.Red
                INFO_AUDIO_0.ForeColor = Color.Red
                checkPACK = False
                If Not onlycheck Then
                    MsgBox(GetMess(123), MsgBoxStyle.Critical)
                End If
            Else
                AUDIO_0.ForeColor = Color.Black
                INFO_AUDIO_0.ForeColor = Color.Black
            End If
        End If
        ' Having nothing selected in AUDIO_0 fails validation.
        If Me.AUDIO_0.SelectedIndex < 0 Then
            AUDIO_0.ForeColor = Color.Red
            checkPACK = False
        Else
            AUDIO_0.ForeColor = Color.Black
        End If
        If meKEY.exPACK.payload.seq(1).type = AudioType.CH_Exec And meKEY.exPACK.payload.seq(1).info = "" Then
            AUDIO_1.ForeColor = Color.Red
            INFO_AUDIO_1.ForeColor = Color.Red
            checkPACK = False
        Else
            AUDIO_1.ForeColor = Color.Black
            INFO_AUDIO_1.ForeColor = Color.Black
        End If
        If meKEY.exPACK.payload.seq(2).type = AudioType.CH_Exec And meKEY.exPACK.payload.seq(2).info = "" Then
            AUDIO_2.ForeColor = Color.Red
            INFO_AUDIO_2.ForeColor = Color.Red
            checkPACK = False
        Else
            AUDIO_2.ForeColor = Color.Black
            INFO_AUDIO_2.ForeColor = Color.Black
        End If
    End Function

    ''' <summary>
    ''' Expands dest into its objects and requires the chosen message on each: msg_0 for info 0,
    ''' msg_1 for info 1. The And accumulates, so one disabled object gives False. An empty
    ''' expansion, or an info other than 0 or 1, leaves True.
    ''' </summary>
    Function checkMSG(ByVal dest As String, ByVal type As AudioType, ByVal info As Integer) As Boolean
        Dim obj_list = expand_object_group(dest)
        checkMSG = True
        For Each obj In obj_list
            If type = AudioType.GPIO_open Or type = AudioType.IRTX Then
                If info = 0 Then checkMSG = obj.msg_0.enable And checkMSG
                If info = 1 Then checkMSG = obj.msg_1.enable And checkMSG
            End If

        Next
    End Function

    ''' <summary>
    ''' Replaces the sequence with a single CH_Exec step playing allChimeName, narrows AUDIO_0 to
    ''' that entry and submits through save_state. Steps 1 and 2 keep default values.
    ''' </summary>
    Function setAllChime(ByVal allChimeName As String) As Boolean
        Dim myaudio(2) As audioInfo
        setAllChime = True
        myaudio(0).info = allChimeName
        myaudio(0).type = AudioType.CH_Exec
        myaudio(0).len = 0
        Me.setAudioPak(myaudio, 0)
        meKEY.exPACK.payload.seq = myaudio
        AUDIO_0.SelectedItem = convert_audio_names_type(myaudio(0).type)
        AUDIO_0.Enabled = True
        ' Selecting index 0 on the rebuilt list raises AUDIO_0_SelectedIndexChanged while
        ' isAllChimeSelected is still False. setAUDIO0PAN therefore takes its CH_Exec branch, and
        ' INFO_AUDIO_0 is disabled only afterwards.
        AUDIO_0.Items.Clear()
        AUDIO_0.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
        AUDIO_0.SelectedIndex = 0
        INFO_AUDIO_0.Enabled = False
        ' From here on, setAUDIO0 and setAUDIO0PAN leave AUDIO_0 and its panel as set above.
        isAllChimeSelected = True
        ' The return value stays True whatever save_state finds; success shows only as
        ' DialogResult OK, and failure as the error box.
        save_state()
    End Function

End Class
