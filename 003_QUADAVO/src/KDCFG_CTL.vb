Imports BEST_LIB
Imports BEST_LIB.Funzioni
Imports BEST_LIB.grp
Imports BEST_LIB.kbd
''' <summary>
''' This control edits one digital keypad (KBDD) and reports OK or Cancel through result. Keys 0 to
''' 3 map to K_BUT_1 to K_BUT_4; the last key is the dialer key, edited through DIAL_BUT.
''' </summary>
Public Class KDCFG_CTL

    Private meKBD As tKBD

    ''' <summary>
    ''' Key edits are written into meKBD as they are made, so Cancel also passes those changes.
    ''' </summary>
    Public Event result(dr As DialogResult, kbd As tKBD)

    Sub New(cfgKBD As tKBD)

        InitializeComponent()
        'TRADUCO I COMPONETI
        KBD_NAME_LAB.Text = GetMess(154)
        MIC_CHECK.Text = GetMess(228)
        CheckBoxMusic.Text = GetMess(436)

        KEY_SETTINGS_GRP.Text = GetMess(136)
        KBD_SETTINGS_GRP.Text = GetMess(99)

        kmnuDelKey.Text = GetMess(54)
        kmnuDelAll.Text = GetMess(49)
        KBD_CANC_BUT.Text = GetMess(25)

        kMNUALL.Text = GetMess(137)
        kmnuSETALL.Text = GetMess(138)

        GroupBox1.Text = GetMess(302) 'EQUALIZER
        DIAL_LAB.Text = GetMess(78)

        Dim vol As Integer, bass As Integer, mid As Integer, treb As Integer

        cfgKBD.GetEqualizerMeanValues(vol, bass, mid, treb)
        EQ_VOL_PAN.cfgEQ(vol, bass, mid, treb, "")

        ' meKBD must be assigned before the bus radios are set: their handler reads it.
        meKBD = cfgKBD
        EnableEqualizer()

        KBD_BUS_0.Checked = (meKBD.bus = "0")
        KBD_BUS_1.Checked = (meKBD.bus = "1")
        MIC_CHECK.Checked = meKBD.checkMIC
        CheckBoxMusic.Checked = meKBD.checkMusic
        KBD_NAME.Text = meKBD.name

        populate_tree()
        update_buttons()
        update_valid_addresses(meKBD.bus)

    End Sub

    Sub EnableEqualizer()
        EQ_VOL_PAN.Enabled = meKBD.AtLeastOneKeysIsValid
    End Sub

    ''' <summary>
    ''' The dialer is always the last key (init_keys).
    ''' </summary>
    Function dial_key() As Integer
        Return meKBD.keys.Count - 1
    End Function

    ''' <summary>
    ''' Puts an empty dialer key back in the last place, as init_keys builds it.
    ''' </summary>
    Sub new_dial_key()
        Dim k As New tKey
        k.emptyKEY(BEST_H.PackType.SOUND_PACKET)
        k.setTYPE(BEST_H.KeyType.DIALER_KEY)
        meKBD.set_key(dial_key(), k)
    End Sub

    Function get_tree(snd As BEST_LIB.exec_pack.soundPak) As TreeNode()

        Dim tnc() As TreeNode = New TreeNode(2) {}
        Dim x As BEST_LIB.exec_pack.audioInfo

        ' An empty dialer key has no sequence yet.
        If snd.seq Is Nothing Then Return New TreeNode() {}

        For j As Integer = 0 To 2

            x = snd.seq(j)

            If x.type = BEST_H.AudioType.NONE Then
                ReDim Preserve tnc(j - 1)
                Exit For
            End If

            tnc(j) = New TreeNode(BEST_LIB.Funzioni.convert_audio_names_type(x.type))

        Next

        Return tnc

    End Function

    Sub populate_tree()
        KEYS_TREE.Nodes.Clear()
        For j As Integer = 0 To meKBD.keys.Count - 1

            Dim child As New TreeNode
            With child
                .Name = (j + 1).ToString

                Select Case meKBD.keys(j).type

                    Case BEST_H.KeyType.UNDEFINEDKEY
                        .Text = GetMess(212)

                    Case BEST_H.KeyType.DIALER_KEY
                        .Text = GetMess(78) & " - " & meKBD.keys(j).exPACK.name
                        .Nodes.AddRange(get_tree(meKBD.keys(j).exPACK.payload))

                    Case BEST_H.KeyType.ALLKEY
                        .Text = (j + 1).ToString & " - " & meKBD.keys(j).exPACK.name & " - " & "ALL"
                        .Nodes.AddRange(get_tree(meKBD.keys(j).exPACK.payload))

                    Case BEST_H.KeyType.LOOPTEL, BEST_H.KeyType.LOOPINT
                        .Text = (j + 1).ToString & " - " & meKBD.keys(j).exPACK.name & " - " & "LOOP"
                        .Nodes.AddRange(get_tree(meKBD.keys(j).exPACK.payload))

                    Case Else
                        .Text = (j + 1).ToString & " - " & meKBD.keys(j).exPACK.name & " - " & get_destination_name(meKBD.keys(j).exPACK.destination)
                        .Nodes.AddRange(get_tree(meKBD.keys(j).exPACK.payload))

                End Select

            End With

            KEYS_TREE.Nodes.Add(child)

        Next

    End Sub

    Sub update_valid_addresses(onBus As String)

        Dim oldVALUE As Integer

        ' The keyboard's own address is offered only on the bus it is already on.
        If meKBD.bus = onBus Then
            oldVALUE = meKBD.id
        Else
            oldVALUE = 0
        End If

        KBD_BUS_ID.Items.Clear()
        For Each IDX As Integer In ProjMan.get_valid_kbd_addresses(CInt(onBus), oldVALUE)
            KBD_BUS_ID.Items.Add(IDX)
        Next

        If CInt(meKBD.id) <= 1 Then
            KBD_BUS_ID.SelectedItem = 1
        Else
            KBD_BUS_ID.SelectedItem = CInt(meKBD.id)
        End If

    End Sub

    Function getKBD() As tKBD
        Return meKBD
    End Function

    Private Sub OK_BUT_Click(sender As Object, e As EventArgs) Handles KBD_OK_BUT.Click
        saveState()
    End Sub

    Sub saveState()

        If KBD_BUS_0.Checked Then meKBD.bus = "0"
        If KBD_BUS_1.Checked Then meKBD.bus = "1"
        ' A bus id must be selected, otherwise SelectedItem is Nothing.
        meKBD.id = KBD_BUS_ID.SelectedItem.ToString
        meKBD.checkMIC = MIC_CHECK.Checked
        meKBD.checkMusic = CheckBoxMusic.Checked

        ' An empty name keeps the previous one.
        If KBD_NAME.Text <> "" Then meKBD.name = KBD_NAME.Text

        meKBD.UpdateEqualizerValues(CInt(EQ_VOL_PAN.NUM_VOL.Value), CInt(EQ_VOL_PAN.NUM_BASS.Value), CInt(EQ_VOL_PAN.NUM_MID.Value), CInt(EQ_VOL_PAN.NUM_TREB.Value))
        ObjManager.update_save_button()

        RaiseEvent result(System.Windows.Forms.DialogResult.OK, meKBD)

    End Sub

    Private Sub KBD_CANC_BUT_Click(sender As Object, e As EventArgs) Handles KBD_CANC_BUT.Click
        RaiseEvent result(System.Windows.Forms.DialogResult.Cancel, meKBD)
    End Sub

    Private Sub K_BUT_Click(sender As Object, e As EventArgs) Handles K_BUT_1.Click, K_BUT_2.Click, K_BUT_3.Click, K_BUT_4.Click
        ' The last character of the button name gives the key: "K_BUT_3" gives index 2.
        edit_key(Val(CChar(sender.name.ToString.ToCharArray.Last)) - 1)
        EnableEqualizer()
    End Sub

    Private Sub DIAL_BUT_Click(sender As Object, e As EventArgs) Handles DIAL_BUT.Click
        edit_key(dial_key())
        EnableEqualizer()
    End Sub

    Private Sub show_dropdown(sender As Object, e As MouseEventArgs) Handles K_BUT_1.MouseDown, K_BUT_2.MouseDown, K_BUT_3.MouseDown, K_BUT_4.MouseDown

        If e.Button = MouseButtons.Right Then

            Dim vid As String = CType(sender, Button).Name
            Dim vidx As Integer = CInt(vid.Split("_")(2))
            Dim k As tKey = meKBD.keys(vidx - 1)

            If k.type = BEST_H.KeyType.LOOPTEL Or k.type = BEST_H.KeyType.LOOPINT Then
                kMNU.Enabled = False
                kMNUALL.Enabled = False
                kmnuDelKey.Enabled = False
            Else
                kMNU.Enabled = True
                kMNUALL.Enabled = True
                kmnuDelKey.Enabled = True
            End If

            kMNU.Tag = "MENU" & CChar(sender.name.ToString.ToCharArray.Last)
            kMNU.Show(MousePosition)

        End If

    End Sub

    ''' <summary>
    ''' The dialer key always stays a dialer: a deleted one comes back empty, so KEY_CONFIG keeps
    ''' treating it as the dial key.
    ''' </summary>
    Function keyCONFIG(i As Integer) As DialogResult

        If i = dial_key() And meKBD.keys(i).type <> BEST_H.KeyType.DIALER_KEY Then new_dial_key()

        Dim k As tKey = meKBD.keys(i)

        ' An undefined key gets an audio pack before editing, so the editor always has a pack to
        ' show.
        If (k.type = BEST_H.KeyType.UNDEFINEDKEY) Then k.exPACK.init_pack(BEST_H.PackType.SOUND_PACKET, False)

        Dim KC As KEY_CONFIG = New KEY_CONFIG(k)

        KC.ShowDialog()
        keyCONFIG = KC.DialogResult
        Select Case keyCONFIG
            Case DialogResult.OK
                If Not Object.Equals(k, KC.returnKEY) Then
                    ObjManager.update_save_button()
                End If
                meKBD.set_key(i, KC.returnKEY())

            ' Abort stores the deleted key and flags the save button.
            Case DialogResult.Abort
                ObjManager.update_save_button()
                meKBD.set_key(i, KC.returnKEY())
                If i = dial_key() Then new_dial_key()

        End Select

        KC.Dispose()

    End Function

    Function get_configured_keys() As Boolean()

        ' Only alarm, wave and mic keys count as configured; the dialer is not one of them.
        Dim res(dial_key() - 1) As Boolean

        For j As Integer = 0 To dial_key() - 1
            res(j) = (meKBD.keys(j).type = BEST_H.KeyType.ALARMKEY) Or (meKBD.keys(j).type = BEST_H.KeyType.WAVKEY) Or (meKBD.keys(j).type = BEST_H.KeyType.MICKEY)
        Next

        Return res

    End Function

    Function get_all_key() As Integer

        Dim types(dial_key() - 1) As BEST_H.KeyType

        For j As Integer = 0 To dial_key() - 1
            types(j) = meKBD.keys(j).type
        Next

        ' -1 when no key is ALL.
        Return Array.LastIndexOf(types, BEST_H.KeyType.ALLKEY)

    End Function

    Sub edit_key(i As Integer)

        Dim res As System.Windows.Forms.DialogResult = keyCONFIG(i)

        ' OK and Abort push the key to the project. Any other result restores the project's copy.
        If res = DialogResult.OK Then
            ProjMan.update_key_proj(meKBD.keys(i), i, meKBD.uniqueID)

        ElseIf res = DialogResult.Abort Then
            ProjMan.update_key_proj(meKBD.keys(i), i, meKBD.uniqueID)

        Else
            ProjMan.restore_key_proj(meKBD.keys(i), i, meKBD.uniqueID)

        End If

        update_all_key()
        populate_tree()
        update_buttons()

    End Sub

    Sub update_buttons()

        For j As Integer = 0 To dial_key() - 1

            With meKBD.keys(j)

                Select Case .type

                    Case BEST_H.KeyType.UNDEFINEDKEY
                        CType(KEY_SETTINGS_GRP.Controls("K_BUT_" & j + 1), Button).BackgroundImage = My.Resources.BUT_DN

                    Case BEST_H.KeyType.ALLKEY
                        CType(KEY_SETTINGS_GRP.Controls("K_BUT_" & j + 1), Button).BackgroundImage = My.Resources.BUT_GRP

                    Case BEST_H.KeyType.MICKEY
                        CType(KEY_SETTINGS_GRP.Controls("K_BUT_" & j + 1), Button).BackgroundImage = My.Resources.BUT_MIC

                    Case BEST_H.KeyType.WAVKEY
                        CType(KEY_SETTINGS_GRP.Controls("K_BUT_" & j + 1), Button).BackgroundImage = My.Resources.BUT_WAV

                    Case BEST_H.KeyType.ALARMKEY
                        CType(KEY_SETTINGS_GRP.Controls("K_BUT_" & j + 1), Button).BackgroundImage = My.Resources.BUT_ALM

                    Case BEST_H.KeyType.LOOPTEL
                        Select Case .exPACK.payload.seq(0).type
                            Case BEST_H.AudioType.TEL_ETH
                                CType(KEY_SETTINGS_GRP.Controls("K_BUT_" & j + 1), Button).BackgroundImage = My.Resources.BUT_ETH
                            Case BEST_H.AudioType.FILE_ETH
                                CType(KEY_SETTINGS_GRP.Controls("K_BUT_" & j + 1), Button).BackgroundImage = My.Resources.BUT_FILE_ETH
                        End Select

                    Case BEST_H.KeyType.LOOPINT
                        CType(KEY_SETTINGS_GRP.Controls("K_BUT_" & j + 1), Button).BackgroundImage = My.Resources.BUT_COMMANDS

                End Select

            End With

        Next

    End Sub

    ''' <summary>
    ''' The ALL group is rebuilt with the destinations of every defined key except the ALL key
    ''' itself and the dialer.
    ''' </summary>
    Sub update_all_key()

        Dim ardx As Integer = get_all_key()

        If ardx < 0 Then Exit Sub

        Dim g As tGRP = ProjMan.get_allkey_group(meKBD.uniqueID)

        g.clear_members()

        For j As Integer = 0 To dial_key() - 1
            If j <> ardx Then
                If Not meKBD.keys(j).type.Equals(BEST_H.KeyType.UNDEFINEDKEY) Then
                    g.member += meKBD.keys(j).exPACK.destination
                End If
            End If
        Next

        ProjMan.set_allkey_grp(meKBD.uniqueID, g)

    End Sub

    Private Sub KBD_BUS_CheckedChanged(sender As Object, e As EventArgs) Handles KBD_BUS_0.CheckedChanged, KBD_BUS_1.CheckedChanged
        update_valid_addresses(CType(sender, RadioButton).Name.ToString.ToCharArray.Last)
    End Sub

    Private Sub kMNU_Opening(sender As Object, e As EventArgs) Handles kMNU.Opened

        kmnuDelKey.Enabled = False
        kmnuDelKey.Visible = True

        kMNUALL.Enabled = False
        kMNUALL.Visible = True

        kmnuSETALL.Enabled = False
        kmnuSETALL.Visible = True

        kmnuDelAll.Enabled = False
        kmnuDelAll.Visible = True

        Dim confKEYS() As Boolean = get_configured_keys()
        ' True when no key is an alarm, wave or mic key: then no ALL key can be set.
        Dim breakOUT As Boolean = (Array.LastIndexOf(confKEYS, True) < 0)

        ' The tag set in show_dropdown, "MENU3", gives index 2.
        Dim ardx As Byte = Val(CType(sender, ContextMenuStrip).Tag.ToString.ToCharArray.Last) - 1

        Dim k As tKey = meKBD.keys(ardx)

        kmnuDelKey.Enabled = Not k.type.Equals(BEST_H.KeyType.UNDEFINEDKEY)
        kmnuDelAll.Enabled = k.type.Equals(BEST_H.KeyType.ALLKEY)

        kmnuSETALL.Tag = "KEY" & ardx
        kmnuDelKey.Tag = "KEY" & ardx

        kMNUALL.Enabled = Not breakOUT Or kmnuDelAll.Enabled
        kmnuSETALL.Enabled = Not breakOUT And Not k.type.Equals(BEST_H.KeyType.ALLKEY)

    End Sub

    Private Sub kmnuSETALL_Click(sender As Object, e As EventArgs) Handles kmnuSETALL.Click

        Dim ALL_KEY As Integer = Val(kmnuSETALL.Tag.ToString.ToCharArray.Last)

        Dim ard As Integer = get_all_key()

        If ard >= 0 Then
            If Not MsgBox(GetMess(71), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Sub
            ' Any existing ALL key is reset first, so at most one ALL key is kept.
            meKBD.new_key(ard)
        End If

        Dim k As tKey
        k.new_key()
        k.type = BEST_H.KeyType.ALLKEY
        k.exPACK.init_pack(BEST_H.PackType.SOUND_PACKET, False)

        meKBD.set_key(ALL_KEY, k)
        MsgBox(BEST_LIB.Funzioni.GetMess(140), MsgBoxStyle.Information)

        edit_key(ALL_KEY)
        EnableEqualizer()

    End Sub

    Private Sub kmnuDelAll_Click(sender As Object, e As EventArgs) Handles kmnuDelAll.Click

        Dim ard As Integer = Val(kmnuDelKey.Tag.ToString.ToCharArray.Last)
        meKBD.new_key(ard)

        Dim k As tKey = meKBD.keys(ard)
        ProjMan.update_key_proj(k, ard, meKBD.uniqueID)

        ObjManager.update_save_button()
        EnableEqualizer()
        populate_tree()
        update_buttons()

    End Sub

    Private Sub kmnuDelKey_Click(sender As Object, e As EventArgs) Handles kmnuDelKey.Click

        If MsgBox(GetMess(108), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

        Dim ard As Integer = Val(kmnuDelKey.Tag.ToString.ToCharArray.Last)
        Dim k As tKey = meKBD.keys(ard)

        k.DeleteKey()
        ' DeleteKey works on the copy, which is stored back before the project is told.
        meKBD.set_key(ard, k)

        ProjMan.update_key_proj(k, ard, meKBD.uniqueID)

        ObjManager.update_save_button()

        EnableEqualizer()
        populate_tree()
        update_buttons()

    End Sub

End Class
