Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports BEST_LIB.exec_pack
Imports BEST_LIB.Funzioni

''' <summary>
''' Dialog for one input: mode, trigger, duration and the executive packet the input starts (name,
''' priority, destination, sound sequence and play mode). The packet part follows KEY_CONFIG.
''' ENABLE is left as passed; the callers switch the input on after OK.
''' </summary>
Public Class GPI_CONFIG
    Private meGPI As Strutture.gpiconf
    ''' <summary>
    ''' Manual-message slot 1 to 4, 0 for an ordinary input. Slots 3 and 4 are zone messages, which
    ''' the compiler sends to the zone itself, so they need no destination.
    ''' </summary>
    Private meID As Integer
    ''' <summary>
    ''' One entry per audio step, holding the chosen wave mnemokey.
    ''' </summary>
    Dim info(2) As String

    Sub New(ByVal cfg As Strutture.gpiconf, ByVal flag As Boolean, ByVal id As Integer)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Text = GetMess(153)
        GPI_GRP.Text = GetMess(153)
        MODE_LAB.Text = GetMess(214) & ":"
        TRIG_LAB.Text = GetMess(215) & ":"
        DURATION_LAB.Text = GetMess(426) & ":"
        AUDIOLEN_LAB.Text = GetMess(427) & ":"
        GEN_SND.Text = GetMess(210)
        PE_NAME_LAB.Text = GetMess(154) & ":"
        DEF_DEST_LAB.Text = GetMess(120) & ":"
        TIMES_LAB.Text = GetMess(317)
        PLAYTIME.Text = GetMess(318)
        PLAYLOOP_0.Text = GetMess(319)
        PTY_GRP.Text = GetMess(209)
        AUDIOSEQ_GRP.Text = GetMess(207)
        INFO_AUDIO_0.Text = GetMess(205)
        INFO_AUDIO_1.Text = GetMess(205)
        INFO_AUDIO_2.Text = GetMess(205)
        CANC_BUT.Text = GetMess(25)
        ' The stored MODE and TRIGGER are the item index, as in GPI_PAN and MIUCFG_CTL.
        GPI_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})
        GPI_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})

        meGPI = cfg
        meID = id
        ' An input that was never configured has no sound packet yet; flag is passed on as the
        ' packet's cyclic setting.
        If meGPI.exPack.payload Is Nothing Then meGPI.exPack.init_pack(PackType.SOUND_PACKET, flag)

        ' AUDIO_0 must be filled before setAudioPak selects from it.
        setupAUDIO(AUDIO_0, False, True)
        update_window()
    End Sub

    Public Function getGPI() As Strutture.gpiconf
        Return meGPI
    End Function

    Sub update_window()
        ' MODE and TRIGGER must be 0 or 1, and DURATION within GPI_DURATION's range, or this throws.
        GPI_MODE.SelectedIndex = CInt(meGPI.MODE)
        GPI_TRIG.SelectedIndex = CInt(meGPI.TRIGGER)
        GPI_DURATION.Value = meGPI.DURATION
        GPI_AUDIOLEN.Text = meGPI.AUDIOLEN.ToString
        PE_NAME.Text = meGPI.exPack.name
        edit_priority_radio()
        edit_destination_list()
        setAudioPak(CType(meGPI.exPack.payload, soundPak).seq)
        ' After the sequence, because choosing the steps may force a single play.
        edit_playmode(CType(meGPI.exPack.payload, soundPak).playmode)
    End Sub

#Region "PACCHETTO"
    Sub edit_priority_radio()
        ' The stored priority must match a GPI_PTY_ name from 0 to 10, otherwise the lookup
        ' returns Nothing and setting Checked throws.
        CType(Me.PTY_GRP.Controls("GPI_PTY_" & meGPI.exPack.priority), RadioButton).Checked = True
    End Sub

    Function get_radio_priority() As Integer
        Dim pty = 10
        For Each ctrl As RadioButton In Me.PTY_GRP.Controls.OfType(Of RadioButton)()
            ' The priority is the third part of the name, so "GPI_PTY_7" gives 7.
            If ctrl.Checked Then pty = CType(ctrl.Name.Split("_"c)(2), Integer)
        Next
        Return pty
    End Function

    Sub edit_destination_list()
        DEF_DEST_LIST.Items.Clear()
        Dim all_possible_destinations As List(Of Strutture.BusItem) = ProjMan.all_possible_destinations
        For d = 0 To all_possible_destinations.Count - 1
            ' Entries whose description contains "talk_to_all" are never offered, as in KEY_CONFIG.
            If all_possible_destinations(d).description.Contains("talk_to_all") = False Then
                DEF_DEST_LIST.Items.Add(all_possible_destinations(d).description)
                If all_possible_destinations(d).key = meGPI.exPack.destination Then
                    DEF_DEST_LIST.SelectedIndex = DEF_DEST_LIST.Items.Count - 1
                End If
            End If
        Next
        DEF_DEST_LIST.Enabled = meID < 3
    End Sub

    Sub edit_playmode(ByVal playmode As Integer)
        ' A positive playmode is a repeat count and 0 means cyclic, as in KEY_CONFIG.
        If playmode > 0 Then
            ' PLAY_TIMES accepts 1 to 100, so a stored playmode above 100 throws here.
            PLAY_TIMES.Value = playmode
            PLAYTIME.Checked = True
        Else
            PLAYLOOP_0.Checked = True
        End If
    End Sub

    Sub setAudioPak(ByVal seq() As audioInfo)
        ' Selecting a step rebuilds the lists after it, so the steps are set in order. A type the
        ' list does not hold leaves that list as it was.
        Me.AUDIO_0.SelectedItem = convert_audio_names_type(seq(0).type)
        Me.AUDIO_1.SelectedItem = convert_audio_names_type(seq(1).type)
        Me.AUDIO_2.SelectedItem = convert_audio_names_type(seq(2).type)
        info(0) = seq(0).info
        info(1) = seq(1).info
        info(2) = seq(2).info
    End Sub

    Function get_sound_pack() As soundPak
        ' Starts from the stored packet so the equalizer values are kept.
        Dim tmp As soundPak = CType(meGPI.exPack.payload, soundPak)
        If PLAYLOOP_0.Checked Then
            tmp.playmode = 0
        Else
            tmp.playmode = Convert.ToInt32(PLAY_TIMES.Value)
        End If
        tmp.seq = getAudio()
        Return tmp
    End Function

    Function getAudio() As audioInfo()
        Dim tmp(2) As audioInfo
        Dim lists() As ListBox = {AUDIO_0, AUDIO_1, AUDIO_2}
        For i = 0 To 2
            tmp(i) = New audioInfo
            ' An unselected list, or the "none" entry, keeps the initINFOTYPE defaults.
            tmp(i).initINFOTYPE()
            If Not isNone(lists(i)) Then
                tmp(i).type = convert_audio_type_names(lists(i).SelectedItem.ToString)
                tmp(i).info = info(i)
            End If
        Next
        Return tmp
    End Function

    Function checkPACK() As Boolean
        ' Every check runs, so all faulty fields turn red in one pass. meGPI is written first, as
        ' in KEY_CONFIG.
        checkPACK = True
        meGPI.MODE = GPI_MODE.SelectedIndex
        meGPI.TRIGGER = GPI_TRIG.SelectedIndex
        meGPI.DURATION = CInt(GPI_DURATION.Value)
        meGPI.AUDIOLEN = CInt(GPI_AUDIOLEN.Text)
        meGPI.exPack.name = PE_NAME.Text
        meGPI.exPack.priority = get_radio_priority()
        meGPI.exPack.payload = get_sound_pack()

        If PE_NAME.Text.Replace(" ", "").Length = 0 Then
            PE_NAME_LAB.ForeColor = Color.Red
            checkPACK = False
        Else
            PE_NAME_LAB.ForeColor = Color.Black
        End If
        If meID >= 3 Then
            ' Zone messages keep the destination they had.
        ElseIf DEF_DEST_LIST.SelectedIndex < 0 Then
            DEF_DEST_LAB.ForeColor = Color.Red
            checkPACK = False
        Else
            DEF_DEST_LAB.ForeColor = Color.Black
            ' The stored destination is the text before the first "-" with spaces removed, for
            ' example "12 - Lobby" becomes "12".
            meGPI.exPack.destination = DEF_DEST_LIST.SelectedItem.ToString().Split("-"c)(0).Replace(" ", "")
        End If

        Dim lists() As ListBox = {AUDIO_0, AUDIO_1, AUDIO_2}
        Dim seq() As audioInfo = CType(meGPI.exPack.payload, soundPak).seq
        For i = 0 To 2
            ' A chime step needs a message.
            If seq(i).type = AudioType.CH_Exec And String.IsNullOrEmpty(seq(i).info) Then
                lists(i).ForeColor = Color.Red
                checkPACK = False
            Else
                lists(i).ForeColor = Color.Black
            End If
        Next
        If AUDIO_0.SelectedIndex < 0 Then
            AUDIO_0.ForeColor = Color.Red
            checkPACK = False
        End If
    End Function
#End Region

#Region "SEQUENZA AUDIO"
    ''' <summary>
    ''' Fills one step list: optionally the "none" entry GetMess(211), then chime and, when allowed,
    ''' speech.
    ''' </summary>
    Sub setupAUDIO(ByVal lst As ListBox, ByVal withNone As Boolean, ByVal withSpeech As Boolean)
        lst.Items.Clear()
        If withNone Then lst.Items.Add(GetMess(211))
        lst.Items.Add(convert_audio_names_type(AudioType.CH_Exec))
        If withSpeech Then lst.Items.Add(convert_audio_names_type(AudioType.SpeechOrMicro))
    End Sub

    Function isNone(ByVal lst As ListBox) As Boolean
        Return lst.SelectedIndex < 0 OrElse lst.SelectedItem.ToString = GetMess(211)
    End Function

    Function isSpeech(ByVal lst As ListBox) As Boolean
        Return Not isNone(lst) AndAlso convert_audio_type_names(lst.SelectedItem.ToString) = AudioType.SpeechOrMicro
    End Function

    Private Sub AUDIO_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUDIO_0.SelectedIndexChanged
        ' As in KEY_CONFIG, speech is offered once in a sequence. Selecting index 0 rebuilds
        ' AUDIO_2 in turn.
        setupAUDIO(AUDIO_1, True, Not isSpeech(AUDIO_0))
        AUDIO_1.Enabled = AUDIO_0.SelectedIndex >= 0
        AUDIO_1.SelectedIndex = 0
    End Sub

    Private Sub AUDIO_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUDIO_1.SelectedIndexChanged
        ' After "none" the sequence ends, so AUDIO_2 holds only "none".
        If AUDIO_1.SelectedIndex > 0 Then
            setupAUDIO(AUDIO_2, True, Not (isSpeech(AUDIO_0) Or isSpeech(AUDIO_1)))
            AUDIO_2.Enabled = True
        Else
            AUDIO_2.Items.Clear()
            AUDIO_2.Items.Add(GetMess(211))
            AUDIO_2.Enabled = False
        End If
        AUDIO_2.SelectedIndex = 0
    End Sub

    Private Sub AUDIO_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUDIO_2.SelectedIndexChanged
        Dim seq() As audioInfo = getAudio()
        INFO_AUDIO_0.Enabled = seq(0).type = AudioType.CH_Exec
        INFO_AUDIO_1.Enabled = seq(1).type = AudioType.CH_Exec
        INFO_AUDIO_2.Enabled = seq(2).type = AudioType.CH_Exec
        ' As in KEY_CONFIG, only a single chime may repeat or loop; any longer sequence or speech
        ' plays once.
        LOOP_PAN.Enabled = seq(0).type = AudioType.CH_Exec And AUDIO_1.SelectedIndex <= 0
        If Not LOOP_PAN.Enabled Then
            PLAY_TIMES.Value = 1
            PLAYTIME.Checked = True
        End If
    End Sub

    Private Sub infobut_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INFO_AUDIO_0.Click, INFO_AUDIO_1.Click, INFO_AUDIO_2.Click
        ' The index is the third part of the button name, "INFO_AUDIO_2" gives 2.
        Dim pos = CInt(DirectCast(sender, Button).Name.Split("_"c)(2))
        Dim REPO = ProjMan.get_repo(RepoType.ETH)
        Dim wavConf = New WAV_CONFIG(REPO, info(pos))
        ' Cancelling keeps the previous choice.
        If wavConf.ShowDialog = DialogResult.OK Then
            info(pos) = wavConf.getWAV()
            GPI_AUDIOLEN.Text = wavConf.selaudioLen.ToString
        End If
        wavConf.Dispose()
    End Sub

    Private Sub PLAY_TIMES_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PLAY_TIMES.ValueChanged
        ' Any change of the count switches to repeat mode, as in KEY_CONFIG.
        PLAYTIME.Checked = True
    End Sub
#End Region

    Private Sub OK_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_BUT.Click
        If checkPACK() Then
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox(GetMess(52), MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CANC_BUT.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
