' Edits one keyboard's bus, address, name, microphone check, equalizer and its single key K_BUT_1,
' and reports back through the result event. The constructor fills the controls from the tKBD it
' receives and keeps it in meKBD, which all handlers share. Key edits go through keyCONFIG and
' edit_key, which write the key into meKBD and into ProjMan right away. Bus, address, name,
' microphone and equalizer values reach meKBD only when saveState runs. After any key change,
' EnableEqualizer, populate_tree and update_buttons bring the panel back in line with meKBD.
Option Explicit On
Imports BEST_LIB
Imports BEST_LIB.exec_pack
Imports BEST_LIB.kbd
Imports System.Windows.Forms
Imports BEST_LIB.Funzioni

Public Class K1CFG_CTL

    ''' <summary>
    ''' Keyboard being edited: key edits change it at once, the other fields only in saveState, and
    ''' it is what getKBD returns and result carries.
    ''' </summary>
    Private meKBD As tKBD

    'format del messaggio che riporta la configurazione
#Region "Segnale configurazione effettuata o no"

    ''' <summary>
    ''' Raised with OK by saveState and with Cancel by the cancel button; both pass meKBD, which on
    ''' Cancel still holds any key changes already applied through edit_key or the menu.
    ''' </summary>
    Public Event result(ByVal dr As DialogResult, ByVal kbd As tKBD)

#End Region

    Public Sub New(ByVal cfgKBD As tKBD)
        InitializeComponent()
        'inizializza le stringhe del componente
        GroupBox2.Text = GetMess(136) 'Key settings"
        KBD_CANC_BUT.Text = GetMess(25) 'Cancel"
        GroupBox1.Text = GetMess(99) 'Keyboard settings"
        KBD_NAME_LAB.Text = GetMess(154) 'Name"
        MIC_CHECK.Text = GetMess(228) 'Check microphone"

        kMNUALL.Text = GetMess(137) 'all menu
        kmnuSETALL.Text = GetMess(138) 'set as all
        kmnuDelAll.Text = GetMess(49) 'remove all
        kmnuDelKey.Text = GetMess(54) 'remove key
        GroupBox3.Text = GetMess(302)

        Dim vModel As Integer, vBass As Integer, vMid As Integer, vTreb As Integer
        ' Reads the keyboard's equalizer mean values by reference into four locals so EQ_VOL_PAN
        ' starts from them; saveState later writes values back from the same panel.
        cfgKBD.GetEqualizerMeanValues(vModel, vBass, vMid, vTreb)
        EQ_VOL_PAN.cfgEQ(vModel, vBass, vMid, vTreb, "")
        ' meKBD must be set before EnableEqualizer, populate_tree, update_valid_addresses and
        ' update_buttons below, since all of them read it.
        meKBD = cfgKBD

        'marco la tastiera per evidenziare le chiavi presenti
        If (meKBD.type = BEST_H.KbdType.STARTER) Or (meKBD.type = BEST_H.KbdType.COMMANDER) Then
            GroupBox1.BackColor = System.Drawing.Color.Red
            GroupBox2.BackColor = System.Drawing.Color.Red
            GroupBox3.BackColor = Drawing.Color.Red
        End If

        EnableEqualizer()

        ' Setting these radios can raise KBD_BUS_CheckedChanged, which rebuilds the address list;
        ' the explicit call on meKBD.bus afterwards leaves the list built for the stored bus.
        KBD_BUS_0.Checked = (meKBD.bus = "0")
        KBD_BUS_1.Checked = (meKBD.bus = "1")
        MIC_CHECK.Checked = meKBD.checkMIC
        KBD_NAME.Text = meKBD.name
        populate_tree()

        'popolo il combo dei BUS IDS in relazione alla scheda MCX850 alla quale si riferisce
        update_valid_addresses(meKBD.bus)
        update_buttons()
    End Sub
    Public Sub EnableEqualizer()
        ' The equalizer is usable only while at least one key is valid, so this is re-run after
        ' every key change.
        EQ_VOL_PAN.Enabled = meKBD.AtLeastOneKeysIsValid
    End Sub
    Public Sub populate_tree()
        ' Rebuilds the tree from scratch: one top node per key, named by its 1-based number, with
        ' child nodes for the sounds in the key's packet.
        KEYS_TREE.Nodes.Clear()
        For k As Integer = 0 To Me.meKBD.number_of_keys - 1
            Dim ktree As New TreeNode()
            With ktree
                .Name = (k + 1).ToString
                Select Case meKBD.keys(k).type
                    ' Empty keys show only the localized label and get no child nodes.
                    Case BEST_H.KeyType.EMPTY
                        .Text = BEST_LIB.Funzioni.GetMess(212) 'Empty"
                    Case BEST_H.KeyType.ENABLE_GROUP
                        .Text = (k + 1).ToString & " - " & meKBD.keys(k).exPACK.name & " - " & "ALL"
                        'visualizza il contenuto del pacchetto associato
                        .Nodes.AddRange(get_tree(meKBD.keys(k).exPACK.payload))
                    Case BEST_H.KeyType.LOOP_GROUP
                        .Text = (k + 1).ToString & " - " & meKBD.keys(k).exPACK.name & " - " & "LOOP"
                        'visualizza il contenuto del pacchetto associato
                        .Nodes.AddRange(get_tree(meKBD.keys(k).exPACK.payload))
                    Case BEST_H.KeyType.LOOP_COMMAND
                        .Text = (k + 1).ToString & " - " & meKBD.keys(k).exPACK.name & " - " & "LOOP"
                        'visualizza il contenuto del pacchetto associato
                        .Nodes.AddRange(get_tree(meKBD.keys(k).exPACK.payload))
                    Case Else
                        ' Other key types show number, packet name and destination, e.g. key index
                        ' 0 reads "1 - name - destination".
                        .Text = (k + 1).ToString & " - " & meKBD.keys(k).exPACK.name & " - " & get_destination_name(meKBD.keys(k).exPACK.destination)
                        'visualizza il contenuto del pacchetto associato
                        .Nodes.AddRange(get_tree(meKBD.keys(k).exPACK.payload))
                End Select
            End With
            KEYS_TREE.Nodes.Add(ktree)
        Next
    End Sub
    Public Function get_tree(ByVal snd As soundPak) As TreeNode()
        ' Holds at most three nodes, one per entry of the packet's sequence; the first NONE entry
        ' ends the sequence.
        Dim strs(2) As TreeNode
        For k As Integer = 0 To 2
            Dim pi As audioInfo = snd.seq(k)
            If (pi.type = BEST_H.AudioType.NONE) Then
                'segnale che il caricamento è avvenuto
                ReDim Preserve strs(k - 1)
                Exit For
            Else
                'carica il nome e la tipologia di appartenenza
                strs(k) = New TreeNode(convert_audio_names_type(pi.type))
            End If
        Next
        Return strs
    End Function
    Public Sub update_valid_addresses(ByVal onBus As String)
        'leggo l'indirizzo definito attualmente dalla tastiera
        'popolo il combo dei BUS IDS in relazione alla scheda MCX850 alla quale si riferisce
        Dim addr As Integer
        ' The keyboard's own id is passed only when listing its current bus; for the other bus 0
        ' is passed instead.
        If (meKBD.bus = onBus) Then
            addr = CInt(meKBD.id)
        Else
            addr = 0
        End If

        KBD_BUS_ID.Items.Clear()
        Dim busID As Integer
        ' onBus is the digit string "0" or "1" taken from the radio names, converted for the
        ' ProjMan lookup.
        For Each busID In ProjMan.get_valid_kbd_addresses(CInt(onBus), addr)
            KBD_BUS_ID.Items.Add(busID)
        Next

        'visualizzo il suo indirizzo di default solo se è diverso dalla tastiera seriale
        If (CInt(meKBD.id) <= 1) Then
            KBD_BUS_ID.SelectedItem = 1
        Else
            KBD_BUS_ID.SelectedItem = CInt(meKBD.id)
        End If
    End Sub
    Public Function getKBD() As tKBD
        Return meKBD
    End Function
    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KBD_OK_BUT.Click
        Call saveState()
    End Sub
    Public Sub saveState()
        ' Bus comes from the checked radio, id from the selected address, and the name only when
        ' the box is not blank, so an empty box keeps the old name.
        If KBD_BUS_0.Checked Then
            meKBD.bus = "0"
        End If
        If KBD_BUS_1.Checked Then
            meKBD.bus = "1"
        End If
        meKBD.id = KBD_BUS_ID.SelectedItem.ToString
        meKBD.checkMIC = MIC_CHECK.Checked
        If (KBD_NAME.Text <> "") Then
            meKBD.name = KBD_NAME.Text
        End If
        meKBD.UpdateEqualizerValues(Convert.ToInt32(EQ_VOL_PAN.NUM_VOL.Value), Convert.ToInt32(EQ_VOL_PAN.NUM_BASS.Value),
                                    Convert.ToInt32(EQ_VOL_PAN.NUM_MID.Value), Convert.ToInt32(EQ_VOL_PAN.NUM_TREB.Value))
        'notifica l'avvenuta modifica
        ObjManager.update_save_button()
        ' The save button is flagged before OK is raised with the updated keyboard.
        RaiseEvent result(Windows.Forms.DialogResult.OK, meKBD)
    End Sub
    Private Sub KBD_CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KBD_CANC_BUT.Click
        RaiseEvent result(Windows.Forms.DialogResult.Cancel, meKBD)
    End Sub
    Private Sub K_BUT_Click(sender As System.Object, e As System.EventArgs) Handles K_BUT_1.Click
        ' Button 1 maps to key index 0; edit_key already refreshes the button image, so only
        ' equalizer and tree are refreshed here.
        Me.edit_key(0)
        EnableEqualizer()
        Me.populate_tree()
    End Sub
    Private Sub show_dropdown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles K_BUT_1.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim name As String = DirectCast(sender, Windows.Forms.Button).Name
            ' Button names end in the key number, so K_BUT_1 yields 1 and index 0.
            Dim ki As Integer = CInt(name.Split("_"c)(2))
            ' LOOP keys get the whole menu disabled, so right-click offers no ALL or remove
            ' options for them.
            Dim k As tKey = meKBD.keys(ki - 1) : If ((Me.meKBD.keys(ki - 1).type = BEST_H.KeyType.LOOP_GROUP) Or (Me.meKBD.keys(ki - 1).type = BEST_H.KeyType.LOOP_COMMAND)) Then
                Me.kMNU.Enabled = False : Me.kMNUALL.Enabled = False : Me.kmnuDelKey.Enabled = False
            Else
                Me.kMNU.Enabled = True : Me.kMNUALL.Enabled = True : Me.kmnuDelKey.Enabled = True
            End If
            ' Tag keeps the last character of the button name, e.g. MENU1, which kMNU_Opening
            ' turns back into index 0; only one-digit key numbers survive this.
            Me.kMNU.Tag = "MENU" & sender.name.ToString.ToCharArray.Last
            Me.kMNU.Show(MousePosition)
        End If

    End Sub

    Public Function keyCONFIG(ByVal i As Integer) As DialogResult
        Dim oldKEY As tKey = meKBD.keys(i)
        ' An empty key is given a default NO_CMD packet before the dialog sees it.
        If (oldKEY.type = BEST_H.KeyType.EMPTY) Then
            'effettua l'inizializzazione con il default
            oldKEY.exPACK.init_pack(BEST_H.PackType.NO_CMD, False)
        End If
        Dim kcfg As New KEY_CONFIG(oldKEY)
        kcfg.ShowDialog()
        Dim res As DialogResult = kcfg.DialogResult
        ' OK stores the dialog's key in any case but flags the save button only when it differs
        ' from the key passed in; Abort means the configuration was deleted and is stored and
        ' flagged without comparing; any other result leaves meKBD untouched.
        If (res = Windows.Forms.DialogResult.OK) Then
            If (Not Object.Equals(oldKEY, kcfg.returnKEY)) Then
                'chiave modificata
                ObjManager.update_save_button()
            End If
            'si è verificata la modifica della chiave effettuo l'update del kbd
            meKBD.set_key(i, kcfg.returnKEY)
        ElseIf (res = Windows.Forms.DialogResult.Abort) Then
            'eliminata la configurazione 
            ObjManager.update_save_button()
            meKBD.set_key(i, kcfg.returnKEY)
        End If
        kcfg.Dispose()
        Return res
    End Function
    Public Sub edit_key(ByVal i As Integer)
        Dim res As DialogResult = Me.keyCONFIG(i)
        ' OK and Abort push the key now in meKBD to ProjMan under the keyboard's uniqueID; any
        ' other result asks ProjMan to restore it.
        If (res = Windows.Forms.DialogResult.OK) Then
            'si è verificata la modifica della chiave effettuo l'update del kbd
            ProjMan.update_key_proj(meKBD.keys(i), i, meKBD.uniqueID)
        ElseIf (res = Windows.Forms.DialogResult.Abort) Then
            'eliminata la configurazione 
            ProjMan.update_key_proj(meKBD.keys(i), i, meKBD.uniqueID)
        Else
            ProjMan.restore_key_proj(meKBD.keys(i), i, meKBD.uniqueID)
        End If
        Call update_buttons()
    End Sub
    Public Sub update_buttons()
        ' Only key 0 exists on this panel, so the loop runs once and sets K_BUT_1.
        For k As Integer = 0 To 0
            Select Case meKBD.keys(k).type
                Case BEST_H.KeyType.EMPTY
                    K_BUT_1.BackgroundImage = My.Resources.BUT_DN
                Case BEST_H.KeyType.ENABLE_GROUP
                    K_BUT_1.BackgroundImage = My.Resources.BUT_GRP
                Case BEST_H.KeyType.MIC
                    K_BUT_1.BackgroundImage = My.Resources.BUT_MIC
                Case BEST_H.KeyType.WAV
                    K_BUT_1.BackgroundImage = My.Resources.BUT_WAV
                Case BEST_H.KeyType.ALARM
                    K_BUT_1.BackgroundImage = My.Resources.BUT_ALM
                Case BEST_H.KeyType.LOOP_COMMAND
                    'Analizza il tipo di LOOP
                    Select Case CType(meKBD.keys(k).exPACK.payload, soundPak).seq(0).type
                        Case BEST_H.AudioType.RECEIVE_PORT_A1
                            K_BUT_1.BackgroundImage = My.Resources.BUT_ETH
                        Case BEST_H.AudioType.RECEIVE_FILE_A1_PORT_B1
                            K_BUT_1.BackgroundImage = My.Resources.BUT_FILE_ETH
                    End Select
                Case BEST_H.KeyType.LOOP_GROUP
                    K_BUT_1.BackgroundImage = My.Resources.BUT_COMMANDS
            End Select
        Next
    End Sub
    Private Sub KBD_BUS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KBD_BUS_0.CheckedChanged, KBD_BUS_1.CheckedChanged
        ' The radio's name ends in the bus digit, so KBD_BUS_0 lists addresses for bus 0; the
        ' handler runs both for the radio being checked and the one being cleared.
        update_valid_addresses(CStr(sender.name.ToString.ToCharArray.Last))
    End Sub
    ''' <summary>
    ''' True only when key 0 holds an alarm, WAV or microphone configuration; kMNU_Opening enables
    ''' "set as all" only in that case.
    ''' </summary>
    Public Function get_configured_keys() As Boolean
        'verifica se sono presenti chiavi configurate
        Return (meKBD.keys(0).type = BEST_H.KeyType.ALARM Or meKBD.keys(0).type = BEST_H.KeyType.WAV Or meKBD.keys(0).type = BEST_H.KeyType.MIC)
    End Function
    Public Function get_all_key() As Integer
        ' Only slot 0 is filled from the keyboard; the other five keep the enum's default. The
        ' result is the last index equal to ENABLE_GROUP, or -1, which kmnuSETALL_Click treats as
        ' no group key.
        Dim all(5) As BEST_H.KeyType
        For k As Integer = 0 To 0
            all(k) = meKBD.keys(k).type
        Next
        Return Array.LastIndexOf(Of BEST_H.KeyType)(all, BEST_H.KeyType.ENABLE_GROUP)
    End Function
    Private Sub kMNU_Opening(sender As Object, e As System.EventArgs) Handles kMNU.Opened
        'verifica lo stato delle configurazioni  
        kmnuDelKey.Enabled = False : kmnuDelKey.Visible = True
        kMNUALL.Enabled = False : kMNUALL.Visible = True
        kmnuSETALL.Enabled = False : kmnuSETALL.Visible = True
        kmnuDelAll.Enabled = False : kmnuDelAll.Visible = True
        Dim keyTYPE_req As Boolean = get_configured_keys()
        Dim keyALL_req As Boolean = Not (keyTYPE_req)
        ' The menu Tag, e.g. MENU1, gives key index 0 from its last digit.
        Dim ki As Byte = (Val(CType(sender, ContextMenuStrip).Tag.ToString.ToCharArray.Last) - 1)
        With meKBD.keys(ki)
            kmnuDelKey.Enabled = Not (.type.Equals(BEST_H.KeyType.EMPTY))
            kmnuDelAll.Enabled = (.type.Equals(BEST_H.KeyType.ENABLE_GROUP))
            ' Both tags carry the zero-based index, e.g. KEY0, read back by the item handlers from
            ' their last character.
            kmnuSETALL.Tag = "KEY" & CStr(ki)
            kmnuDelKey.Tag = "KEY" & CStr(ki)
        End With
        ' With key 0 as WAV: remove key on, remove all off, set as all on, and the all submenu on.
        kmnuSETALL.Enabled = Not (keyALL_req)
        kMNUALL.Enabled = kmnuSETALL.Enabled Or kmnuDelAll.Enabled
    End Sub

    Private Sub kmnuSETALL_Click(sender As System.Object, e As System.EventArgs) Handles kmnuSETALL.Click
        Dim ki As Integer = (CType(Val(kmnuSETALL.Tag.ToString.ToCharArray.Last), Integer))
        'chiave dove memorizzare l'abilitazione gruppo generale
        'definisce la chiave attuale tipo 5 
        Dim all_req As Integer = get_all_key()
        ' An existing group key is replaced only after the user confirms; declining changes
        ' nothing, confirming clears that key with new_key first.
        If (all_req >= 0) Then
            'esiste un ALL KEY configurato sul bus
            If (MsgBox(GetMess(71), MsgBoxStyle.Exclamation Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes) Then
                Exit Sub
            End If
            'cancella qualsiasi informazione presente
            meKBD.new_key(all_req)
        End If
        ' The new key starts from new_key, becomes an ENABLE_GROUP with a NO_CMD packet, and is
        ' stored before edit_key opens the dialog on it.
        Dim newKEY As New tKey
        newKEY.new_key()
        newKEY.type = BEST_H.KeyType.ENABLE_GROUP

        newKEY.exPACK.init_pack(BEST_H.PackType.NO_CMD, False)
        meKBD.set_key(ki, newKEY)
        MsgBox(GetMess(140), MsgBoxStyle.Information)  'Add commands now
        edit_key(ki)
        EnableEqualizer()
        populate_tree()
    End Sub

    Private Sub kmnuDelAll_Click(sender As System.Object, e As System.EventArgs) Handles kmnuDelAll.Click
        ' Reads kmnuDelKey's Tag, which kMNU_Opening set to the same value as kmnuSETALL's.
        Dim ki As Integer = (CType(Val(kmnuDelKey.Tag.ToString.ToCharArray.Last), Integer))
        ' Runs without confirmation: the key is reset and the reset key is pushed to ProjMan.
        meKBD.new_key(ki)
        Dim khead As tKey = meKBD.keys(ki)
        ProjMan.update_key_proj(khead, ki, meKBD.uniqueID)
        'modificato
        ObjManager.update_save_button()
        'aggiorna il tree dei comandi
        EnableEqualizer()
        populate_tree()
        update_buttons()
    End Sub

    Private Sub kmnuDelKey_Click(sender As System.Object, e As System.EventArgs) Handles kmnuDelKey.Click
        ' Only OK deletes; the key is cleared with DeleteKey and written back with set_key so
        ' meKBD holds the change before ProjMan and the panel are updated.
        If (MsgBox(BEST_LIB.Funzioni.GetMess(108), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel) = MsgBoxResult.Ok) Then
            Dim ki As Integer = (CType(Val(kmnuDelKey.Tag.ToString.ToCharArray.Last), Integer))
            Dim khead As tKey = meKBD.keys(ki)
            khead.DeleteKey()
            meKBD.set_key(ki, khead)
            ProjMan.update_key_proj(khead, ki, meKBD.uniqueID)
            'modificato
            ObjManager.update_save_button()
            'aggiorna lo stato degli oggetti
            EnableEqualizer()
            populate_tree()
            update_buttons()
        End If
    End Sub
End Class
