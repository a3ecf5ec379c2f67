' Provides an editing panel for one keyboard configuration (tKBD) with seven keys. The constructor
' translates the captions, loads the bus, address, microphone, name, chime and equalizer values
' into the controls, then builds the key tree and the key buttons. Key edits go through edit_key,
' which runs the KEY_CONFIG dialog via keyCONFIG and either pushes or restores the key in ProjMan.
' It then rebuilds the ALL-key group and refreshes the tree and buttons. Context-menu handlers
' pass the chosen key index to each other through Tag strings ending in a digit; saveState writes
' the controls back and raises result with OK, while cancel raises it with Cancel.
Imports System.IO
Imports BEST_LIB
Imports BEST_LIB.Funzioni
Imports BEST_LIB.grp
Imports BEST_LIB.kbd
Public Class K6CFG_CTL

    ''' <summary>
    ''' Working keyboard configuration; every handler reads and changes it, and saveState copies the
    ''' remaining control values into it before raising result.
    ''' </summary>
    Private meKBD As tKBD
    ''' <summary>
    ''' Slots are indexed by the part after the second underscore of an INFO_AUDIO_ button name, so
    ''' INFO_AUDIO_0 uses slot 0 and holds the last file chosen in the WAV picker, or an empty
    ''' string after a cancel.
    ''' </summary>
    Private info(2) As String

    ''' <summary>
    ''' Raised with OK by saveState and with Cancel by the cancel button; both pass meKBD, so a
    ''' listener must check dr before relying on kbd.
    ''' </summary>
    Public Event result(dr As DialogResult, kbd As tKBD)

    ''' <summary>
    ''' Several assignments below raise change handlers that read meKBD or other controls, so the
    ''' order of the steps matters.
    ''' </summary>
    Sub New(cfgKBD As tKBD)

        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()
        'TRADUCO I COMPONETI
        KBD_NAME_LAB.Text = GetMess(154)
        MIC_CHECK.Text = GetMess(228)

        KEY_SETTINGS_GRP.Text = GetMess(136)
        KBD_SETTINGS_GRP.Text = GetMess(99)

        kmnuDelKey.Text = GetMess(54)
        kmnuDelAll.Text = GetMess(49)
        KBD_CANC_BUT.Text = GetMess(25)
        kmnuCOPIADA.Text = GetMess(299)

        kmnuT1.Text = GetMess(139) & " 1"
        kmnuT2.Text = GetMess(139) & " 2"
        kmnuT3.Text = GetMess(139) & " 3"
        kmnuT4.Text = GetMess(139) & " 4"
        kmnuT5.Text = GetMess(139) & " 5"
        kmnuT6.Text = GetMess(139) & " 6"

        kMNUALL.Text = GetMess(137)
        kmnuSETALL.Text = GetMess(138)

        GroupBox1.Text = GetMess(302) 'EQUALIZER

        Dim vol As Integer, basso As Integer, alto As Integer, medio As Integer

        ' Reads the mean equalizer values into the four locals and hands them to the panel; cfgEQ
        ' takes them as medio, vol, basso, alto, while saveState writes them back in the order
        ' volume, bass, mid, treble.
        cfgKBD.GetEqualizerMeanValues(medio, vol, basso, alto)
        EQ_VOL_PAN.cfgEQ(medio, vol, basso, alto, "")

        ' meKBD must be set before the bus radio buttons are checked, because their CheckedChanged
        ' handler calls update_valid_addresses, which reads meKBD.
        meKBD = cfgKBD
        EnableEqualizer()

        KBD_BUS_0.Checked = (meKBD.bus = "0")
        KBD_BUS_1.Checked = (meKBD.bus = "1")
        MIC_CHECK.Checked = meKBD.checkMIC
        KBD_NAME.Text = meKBD.name
        ' CHIME_NAME is filled before CHECK_CHIME so that, when setting the box turns the chime
        ' on, the CheckedChanged handler sees a non-empty name and does not open the WAV picker;
        ' it still runs edit_key in hidden mode on all seven keys.
        CHIME_NAME.Text = meKBD.allChimeName
        CHECK_CHIME.Checked = meKBD.allChime


        populate_tree()
        update_buttons()
        update_valid_addresses(meKBD.bus)


    End Sub


    ''' <summary>
    ''' The equalizer panel is usable only while AtLeastOneKeysIsValid is true, so this is called
    ''' again after each key change.
    ''' </summary>
    Sub EnableEqualizer()

        EQ_VOL_PAN.Enabled = meKBD.AtLeastOneKeysIsValid


    End Sub

    ''' <summary>
    ''' Turns up to three entries of the payload sequence into child nodes, stopping at the first
    ''' NONE entry. ReDim Preserve trims the array to the entries seen so far: with types WAV, NONE
    ''' the loop stops at j = 1 and keeps one node, and with NONE first it shrinks to an empty
    ''' array, so the key gets no children.
    ''' </summary>
    Function get_tree(snd As BEST_LIB.exec_pack.soundPak) As TreeNode()

        Dim tnc() As TreeNode = New TreeNode(2) {}
        Dim x As BEST_LIB.exec_pack.audioInfo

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
        ' Rebuilds all seven nodes from scratch; node names are the 1-based key numbers and
        ' captions join number, pack name and a suffix chosen by key type.
        For j As Integer = 0 To 6

            Dim child As New TreeNode
            With child
                .Name = (j + 1).ToString

                Select Case meKBD.keys(j).type

                    ' An undefined key shows only message 212 and gets no children.
                    Case BEST_H.KeyType.UNDEFINEDKEY
                        .Text = GetMess(212)

                    Case BEST_H.KeyType.ALLKEY
                        .Text = (j + 1).ToString & " - " & meKBD.keys(j).exPACK.name & " - " & "ALL"
                        .Nodes.AddRange(get_tree(meKBD.keys(j).exPACK.payload))

                    ' LOOPTEL and LOOPINT keys both show LOOP instead of a destination name.
                    Case BEST_H.KeyType.LOOPTEL
                        .Text = (j + 1).ToString & " - " & meKBD.keys(j).exPACK.name & " - " & "LOOP"
                        .Nodes.AddRange(get_tree(meKBD.keys(j).exPACK.payload))

                    Case BEST_H.KeyType.LOOPINT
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

    ''' <summary>
    ''' Fills KBD_BUS_ID with the addresses ProjMan allows on onBus, passing the current id as
    ''' oldVALUE only when onBus is the keyboard's own bus and 0 otherwise. The selection then goes
    ''' to the current id, or to 1 when the id is 0 or 1: id "4" selects 4, while id "0" selects 1.
    ''' </summary>
    Sub update_valid_addresses(onBus As String)

        Dim oldVALUE As Integer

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

    ''' <summary>
    ''' The bus stays as it was if neither radio is checked, and the name changes only when the text
    ''' box is non-empty. The id is stored as the text of the selected address, and the project is
    ''' flagged as having unsaved changes before result is raised.
    ''' </summary>
    Sub saveState()

        If KBD_BUS_0.Checked Then meKBD.bus = "0"
        If KBD_BUS_1.Checked Then meKBD.bus = "1"
        meKBD.id = KBD_BUS_ID.SelectedItem.ToString
        meKBD.checkMIC = MIC_CHECK.Checked
        meKBD.allChime = CHECK_CHIME.Checked
        meKBD.allChimeName = CHIME_NAME.Text

        If KBD_NAME.Text <> "" Then meKBD.name = KBD_NAME.Text

        meKBD.UpdateEqualizerValues(CInt(EQ_VOL_PAN.NUM_VOL.Value), CInt(EQ_VOL_PAN.NUM_BASS.Value), CInt(EQ_VOL_PAN.NUM_MID.Value), CInt(EQ_VOL_PAN.NUM_TREB.Value))
        ObjManager.update_save_button()

        RaiseEvent result(System.Windows.Forms.DialogResult.OK, meKBD)

    End Sub

    Private Sub KBD_CANC_BUT_Click(sender As Object, e As EventArgs) Handles KBD_CANC_BUT.Click

        RaiseEvent result(System.Windows.Forms.DialogResult.Cancel, meKBD)

    End Sub

    ''' <summary>
    ''' Each key button's name ends with its 1-based number, so K_BUT_3 edits key index 2; the
    ''' equalizer state is rechecked because the edit may make a key valid or invalid.
    ''' </summary>
    Private Sub K_BUT_Click(sender As Object, e As EventArgs) Handles K_BUT_1.Click, K_BUT_2.Click, K_BUT_3.Click, K_BUT_4.Click, K_BUT_5.Click, K_BUT_6.Click, K_BUT_7.Click
        edit_key(Val(CChar(sender.name.ToString.ToCharArray.Last)) - 1)
        EnableEqualizer()

    End Sub

    ''' <summary>
    ''' On right-click, stores MENU plus the clicked button's digit in kMNU.Tag, which kMNU_Opening
    ''' reads back to know which key the menu acts on; for loop keys the menu and its main items are
    ''' disabled before it is shown.
    ''' </summary>
    Private Sub show_dropdown(sender As Object, e As MouseEventArgs) Handles K_BUT_1.MouseDown, K_BUT_2.MouseDown, K_BUT_3.MouseDown, K_BUT_4.MouseDown, K_BUT_5.MouseDown, K_BUT_6.MouseDown, K_BUT_7.MouseDown

        If e.Button = MouseButtons.Right Then

            Dim vid As String = CType(sender, Button).Name
            Dim vidx As Integer = CInt(vid.Split("_")(2))
            Dim k As tKey = meKBD.keys(vidx - 1)

            If k.type = BEST_H.KeyType.LOOPTEL Or k.type = BEST_H.KeyType.LOOPINT Then
                kMNU.Enabled = False
                kMNUALL.Enabled = False
                kmnuDelKey.Enabled = False
                kmnuCOPIADA.Enabled = False

            Else
                kMNU.Enabled = True
                kMNUALL.Enabled = True
                kmnuDelKey.Enabled = True
                kmnuCOPIADA.Enabled = True

            End If

            kMNU.Tag = "MENU" & CChar(sender.name.ToString.ToCharArray.Last)
            kMNU.Show(MousePosition)

        End If

    End Sub

    ''' <summary>
    ''' Stores the dialog's key into meKBD for OK and Abort; any other result leaves meKBD
    ''' unchanged. An undefined key first gets an audio pack initialized. With Hidden set the dialog
    ''' is never shown, and the key is read back from the dialog object and stored as if OK had been
    ''' pressed.
    ''' </summary>
    Function keyCONFIG(i As Integer, Optional Hidden As Boolean = False) As DialogResult

        Dim k As tKey

        k = meKBD.keys(i)

        If (k.type = BEST_H.KeyType.UNDEFINEDKEY) Then k.exPACK.init_pack(BEST_H.PackType.PACK_AUDIO, False)

        Dim KC As KEY_CONFIG = New KEY_CONFIG(k)

        ' With the chime option on, the dialog gets a default destination and the chime file name
        ' before the key is read back. When the list has items and nothing is selected, the first
        ' item is picked; otherwise edit_destination_list runs first and item 0 is selected after
        ' it.
        If CHECK_CHIME.Checked Then

            If KC.DEF_DEST_LIST.Items.Count > 0 And KC.DEF_DEST_LIST.SelectedItem Is Nothing Then
                KC.DEF_DEST_LIST.SelectedItem = KC.DEF_DEST_LIST.Items(0)
            Else
                KC.edit_destination_list()
                KC.DEF_DEST_LIST.SelectedItem = KC.DEF_DEST_LIST.Items(0)
            End If

            KC.setAllChime(CHIME_NAME.Text)

        End If

        If Hidden Then
            ' Unsaved changes are flagged only when the returned key differs from the original.
            If Not Object.Equals(k, KC.returnKEY) Then
                ObjManager.update_save_button()
            End If
            meKBD.set_key(i, KC.returnKEY())
            KC.Dispose()
            Return DialogResult.OK

        Else
            KC.ShowDialog()
            keyCONFIG = KC.DialogResult
            Select Case keyCONFIG
                Case DialogResult.OK
                    If Not Object.Equals(k, KC.returnKEY) Then
                        ObjManager.update_save_button()
                    End If
                    meKBD.set_key(i, KC.returnKEY())

                ' Abort always flags unsaved changes and stores the returned key, without the
                ' equality check done for OK.
                Case DialogResult.Abort
                    ObjManager.update_save_button()
                    meKBD.set_key(i, KC.returnKEY())

            End Select

        End If

        KC.Dispose()

    End Function

    ''' <summary>
    ''' Marks the keys of alarm, WAV or microphone type; only these can be copied from in the
    ''' context menu, and the copy and ALL items are disabled when none is set.
    ''' </summary>
    Function get_configured_keys() As Boolean()

        Dim res(6) As Boolean


        For j As Integer = 0 To 6
            res(j) = (meKBD.keys(j).type = BEST_H.KeyType.ALARMKEY) Or (meKBD.keys(j).type = BEST_H.KeyType.WAVKEY) Or (meKBD.keys(j).type = BEST_H.KeyType.MICKEY)

        Next


        Return res

    End Function

    ''' <summary>
    ''' Returns the index of the last ALL key among the seven, or -1 when there is none.
    ''' </summary>
    Function get_all_key() As Integer

        Dim types(6) As BEST_H.KeyType

        For j As Integer = 0 To 6
            types(j) = meKBD.keys(j).type
        Next

        Return Array.LastIndexOf(types, BEST_H.KeyType.ALLKEY)

    End Function

    ''' <summary>
    ''' Central path for key edits: OK and Abort push the stored key to the project, and any other
    ''' result, such as Cancel, asks ProjMan to restore the key instead. After either, the ALL
    ''' group, tree and buttons are rebuilt.
    ''' </summary>
    Sub edit_key(i As Integer, Optional hidden As Boolean = False)

        Dim res As System.Windows.Forms.DialogResult = keyCONFIG(i, hidden)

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

    ''' <summary>
    ''' Picks each key button's background image by key type, finding the button by the name K_BUT_
    ''' plus the 1-based number. Types not listed, and LOOPTEL keys whose first audio is neither
    ''' TEL_ETH nor FILE_ETH, keep the image they already had.
    ''' </summary>
    Sub update_buttons()

        For j As Integer = 0 To 6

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
    ''' Rebuilds the group linked to the ALL key: the group is cleared, the destination of every
    ''' other defined key is added to member, and the group is stored back in ProjMan. With no ALL
    ''' key nothing is changed.
    ''' </summary>
    Sub update_all_key()

        '1 solo ALL key
        Dim ardx As Integer = get_all_key()

        If ardx < 0 Then Exit Sub

        Dim k As tKey = meKBD.keys(ardx)
        Dim g As tGRP = ProjMan.get_allkey_group(meKBD.uniqueID)

        g.clear_members()

        For j As Integer = 0 To 6

            If j <> ardx Then

                If Not meKBD.keys(j).type.Equals(BEST_H.KeyType.UNDEFINEDKEY) Then
                    g.member += meKBD.keys(j).exPACK.destination

                End If

            End If

        Next

        ProjMan.set_allkey_grp(meKBD.uniqueID, g)

    End Sub

    ''' <summary>
    ''' The radio name ends with the bus digit (KBD_BUS_1 gives 1), which becomes the bus whose
    ''' addresses are listed; CheckedChanged fires on both checking and unchecking.
    ''' </summary>
    Private Sub KBD_BUS_CheckedChanged(sender As Object, e As EventArgs) Handles KBD_BUS_0.CheckedChanged, KBD_BUS_1.CheckedChanged
        update_valid_addresses(CType(sender, RadioButton).Name.ToString.ToCharArray.Last)
    End Sub

    ''' <summary>
    ''' Handles Opened, so it runs after show_dropdown has shown the menu and overrides the item
    ''' states set there. Every item is first reset to disabled and visible, because the previous
    ''' opening hid the copy entry of its own key.
    ''' </summary>
    Private Sub kMNU_Opening(sender As Object, e As EventArgs) Handles kMNU.Opened

        'resets
        kmnuDelKey.Enabled = False
        kmnuDelKey.Visible = True

        kMNUALL.Enabled = False
        kMNUALL.Visible = True

        kmnuSETALL.Enabled = False
        kmnuSETALL.Visible = True

        kmnuDelAll.Enabled = False
        kmnuDelAll.Visible = True

        kmnuCOPIADA.Enabled = False
        kmnuCOPIADA.Visible = True

        kmnuT1.Enabled = False
        kmnuT1.Visible = True

        kmnuT2.Enabled = False
        kmnuT2.Visible = True

        kmnuT3.Enabled = False
        kmnuT3.Visible = True

        kmnuT4.Enabled = False
        kmnuT4.Visible = True

        kmnuT5.Enabled = False
        kmnuT5.Visible = True

        kmnuT6.Enabled = False
        kmnuT6.Visible = True

        kmnuT7.Enabled = False
        kmnuT7.Visible = True

        Dim confKEYS() As Boolean = get_configured_keys()
        Dim breakOUT As Boolean = (Array.LastIndexOf(confKEYS, True) < 0)

        ' Tag MENU3 gives key index 2, and that 0-based index is passed on as KEY plus the index
        ' in the Tag of the copy, set-ALL and delete items.
        Dim ardx As Byte = Val(CType(sender, ContextMenuStrip).Tag.ToString.ToCharArray.Last) - 1

        Dim k As tKey = meKBD.keys(ardx)

        kmnuDelKey.Enabled = Not k.type.Equals(BEST_H.KeyType.UNDEFINEDKEY)
        kmnuDelAll.Enabled = k.type.Equals(BEST_H.KeyType.ALLKEY)

        kmnuCOPIADA.Enabled = Not breakOUT
        kmnuCOPIADA.Tag = "KEY" & ardx

        kmnuSETALL.Tag = "KEY" & ardx
        kmnuDelKey.Tag = "KEY" & ardx

        ' Copy entries are matched to keys by position: entry x is hidden for the key itself and
        ' otherwise enabled only when key x is configured.
        For x As Integer = 0 To 6

            If x = ardx Then
                kmnuCOPIADA.DropDownItems(x).Visible = False

            Else
                kmnuCOPIADA.DropDownItems(x).Enabled = confKEYS(x)

            End If

        Next

        ' Set-ALL needs at least one configured key and is off when this key is already the ALL
        ' key.
        kMNUALL.Enabled = Not breakOUT
        kmnuSETALL.Enabled = Not breakOUT And Not k.type.Equals(BEST_H.KeyType.ALLKEY)

    End Sub

    ''' <summary>
    ''' The clicked item's name ends with the 1-based source key number, and the parent item's Tag
    ''' (KEY plus the 0-based index, set in kMNU_Opening) gives the destination. With source kmnuT4
    ''' and Tag KEY1, key index 3 is copied over key index 1. A defined source first asks for
    ''' confirmation with message 70.
    ''' </summary>
    Private Sub copy_from_key(sender As Object, e As EventArgs) Handles kmnuT7.Click, kmnuT6.Click, kmnuT5.Click, kmnuT4.Click, kmnuT3.Click, kmnuT2.Click, kmnuT1.Click
        Dim IDX As Byte = Val(CType(sender, ToolStripMenuItem).Name.ToString.ToCharArray.Last) - 1

        If Not meKBD.keys(IDX).type.Equals(BEST_H.KeyType.UNDEFINEDKEY) Then

            If Not MsgBox(GetMess(70), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Sub
        End If

        Dim dest As Integer = 0

        dest = Val(CType(sender, ToolStripMenuItem).OwnerItem.Tag.ToString.ToCharArray.Last)
        meKBD.set_key(dest, meKBD.keys(IDX))

        ProjMan.update_key_proj(meKBD.keys(dest), dest, meKBD.uniqueID)
        ObjManager.update_save_button()

        populate_tree()
        update_buttons()

    End Sub

    ''' <summary>
    ''' Keeps at most one ALL key: an existing one is reset after confirmation with message 71. A
    ''' new ALL key with an audio pack is then placed at the index from the Tag and opened for
    ''' editing.
    ''' </summary>
    Private Sub kmnuSETALL_Click(sender As Object, e As EventArgs) Handles kmnuSETALL.Click

        Dim ALL_KEY As Integer = Val(kmnuSETALL.Tag.ToString.ToCharArray.Last)

        Dim ard As Integer = get_all_key()

        If ard >= 0 Then
            If Not MsgBox(GetMess(71), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Sub
            meKBD.new_key(ard)

        End If

        Dim k As tKey
        k.new_key()
        k.type = BEST_H.KeyType.ALLKEY
        k.exPACK.init_pack(BEST_H.PackType.PACK_AUDIO, False)

        meKBD.set_key(ALL_KEY, k)
        MsgBox(BEST_LIB.Funzioni.GetMess(140), MsgBoxStyle.Information)

        edit_key(ALL_KEY)
        EnableEqualizer()

    End Sub

    ''' <summary>
    ''' Uses kmnuDelKey.Tag, which kMNU_Opening sets to the same KEY index as the other items, and
    ''' resets that key with new_key before sending it to the project.
    ''' </summary>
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

    ''' <summary>
    ''' Opens the file in optDIR through the shell; if starting it throws for any reason, Explorer
    ''' is opened on the folder instead.
    ''' </summary>
    Private Sub EDIT_LABEL_BUT_Click(sender As Object, e As EventArgs)

        Try
            ' Initialize the process and its StartInfo properties.
            Dim psi As New ProcessStartInfo
            psi.FileName = Path.Combine(BEST_LIB.Funzioni.optDIR.FullName, "CMD6_CMDD.dot")
            Diagnostics.Process.Start(psi)

        Catch ex As Exception
            Shell("explorer """ & BEST_LIB.Funzioni.optDIR.FullName & """", AppWinStyle.NormalFocus)
        End Try

    End Sub

    ''' <summary>
    ''' After an OK confirmation with message 108, clears the key with DeleteKey and sends the
    ''' cleared key to the project.
    ''' </summary>
    Private Sub kmnuDelKey_Click(sender As Object, e As EventArgs) Handles kmnuDelKey.Click

        If MsgBox(GetMess(108), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

        Dim ard As Integer = Val(kmnuDelKey.Tag.ToString.ToCharArray.Last)
        Dim k As tKey = meKBD.keys(ard)

        k.DeleteKey()
        meKBD.set_key(ard, k)

        ProjMan.update_key_proj(k, ard, meKBD.uniqueID)

        ObjManager.update_save_button()

        EnableEqualizer()
        populate_tree()
        update_buttons()

    End Sub

    ''' <summary>
    ''' The button name's third underscore part gives the info slot, 0 for INFO_AUDIO_0; the
    ''' previous choice is handed to the picker and replaced by its result.
    ''' </summary>
    Private Sub INFO_AUDIO_0_Click(sender As Object, e As EventArgs) Handles INFO_AUDIO_0.Click

        'cerco il pulsante premuto
        Dim k As Button = CType(sender, Button)
        Dim vid As String = k.Name
        Dim vidx As Integer = CInt(vid.Split("_")(2))

        info(vidx) = getWavINFO(info(vidx))

    End Sub

    ''' <summary>
    ''' Shows the WAV picker over the WAV repository with thisFILE as its current value. On OK it
    ''' returns the chosen file and also writes it to CHIME_NAME; otherwise it returns an empty
    ''' string and leaves CHIME_NAME as it was.
    ''' </summary>
    Function getWavINFO(thisFILE As String) As String

        Dim rp As BEST_LIB.sd.tREPO = ProjMan.get_repo(BEST_H.RepoType.REP_WAV)
        Dim WAV_CONF As New WAV_CONFIG(rp, thisFILE)

        getWavINFO = ""

        If WAV_CONF.ShowDialog = Windows.Forms.DialogResult.OK Then

            getWavINFO = WAV_CONF.getWAV
            CHIME_NAME.Text = getWavINFO

        End If

        WAV_CONF.Dispose()

    End Function

    ''' <summary>
    ''' Turning the chime on enables the picker and opens it at once if no name is set. It then
    ''' re-runs every key through keyCONFIG in hidden mode, so each key gets the chime name and a
    ''' default destination. Turning it off only disables the picker and clears the name; the keys
    ''' are not edited again.
    ''' </summary>
    Private Sub CHECK_CHIME_CheckedChanged(sender As Object, e As EventArgs) Handles CHECK_CHIME.CheckedChanged

        If CHECK_CHIME.Checked Then
            INFO_AUDIO_0.Enabled = True
            If CHIME_NAME.Text = "" Then INFO_AUDIO_0_Click(INFO_AUDIO_0, e)

            edit_key(0, True)
            edit_key(1, True)
            edit_key(2, True)
            edit_key(3, True)
            edit_key(4, True)
            edit_key(5, True)
            edit_key(6, True)
        Else
            INFO_AUDIO_0.Enabled = False
            CHIME_NAME.Text = ""

        End If


    End Sub


End Class
