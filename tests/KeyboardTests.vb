Imports System.Reflection
Imports QUADAVO
Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Funzioni

' Tests of the keyboards, user groups, dial selections, project info, login, device passwords and
' software-key flags as the project window drives them.
<TestFixture>
Public Class KeyboardTests

    Private main As BEST_MAIN
    Private dev As String

    <SetUp>
    Public Sub NewProject()
        Ui.Reset()
        dev = Path.Combine(Path.GetTempPath(), "qdev_" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("QUADAVO_DEVICE", dev)
        Dim i As New info.tINFO
        i.projname = "qkbd_" & Guid.NewGuid().ToString("N")
        i.projauth = "tester"
        i.pwd = encPWD("4321")
        i.projdate = New Date(2024, 5, 6)
        ProjMan.setup_project(i)
    End Sub

    <TearDown>
    Public Sub CloseProject()
        Ui.Reset()
        If main IsNot Nothing Then
            ' Nothing asks to save: the test's window is dropped with the project.
            CType(Fld(main, "SAVE_BUT"), ToolStripItem).Enabled = False
            Dim start As New preMain
            main.Owner = start
            main.Close()
            start.Dispose()
            main.Dispose()
            main = Nothing
        End If
        projectDIR.Delete(True)
        If Directory.Exists(dev) Then Directory.Delete(dev, True)
    End Sub

#Region "helpers"
    ''' <summary>The project window on the current project, shown; unlocked as LOGIN_CFG does.</summary>
    Private Sub open_main(Optional ByVal unlock As Boolean = True)
        main = New BEST_MAIN(projectFILE)
        main.Show()
        If unlock Then ObjManager.unlock_buttons()
    End Sub

    ''' <summary>
    ''' Runs act from the dialog's own message loop, after Ui's timer has returned: what act opens
    ''' (a nested dialog, a message box) is then answered by the timer too.
    ''' </summary>
    Private Shared Sub Later(ByVal f As Form, ByVal act As Action)
        f.BeginInvoke(act)
    End Sub

    ''' <summary>A ZAC in slot n of the SLU ("1:1:n"); use2nd turns on its second message.</summary>
    Private Shared Function slu_zac(ByVal n As Integer, Optional ByVal use2nd As Boolean = False) As String
        Dim s As slu.tSLU = ProjMan.slu
        addZAC(n, s.slot, s.bus, False)
        ProjMan.update_slu_proj(s)
        Dim z As zac.tZAC = ProjMan.get_zac(s.bus & ":" & n)
        z.msg_1.enable = use2nd
        ProjMan.save_zac(z)
        Return z.bus
    End Function

    Private Shared Function new_kbd(ByVal t As KbdType, ByVal id As String) As kbd.tKBD
        Dim k As New kbd.tKBD(t)
        k.uniqueID = 5000 + CLng(id)
        k.bus = "0"
        k.id = id
        ProjMan.update_kbd_proj(k)
        Return k
    End Function

    Private Function Area() As Panel
        Return Fld(main, "areaBAM")
    End Function

    Private Function pan(ByVal k As kbd.tKBD) As Control
        Return Area().Controls("K" & k.uniqueID)
    End Function

    Private Function tree_node(ByVal k As kbd.tKBD) As TreeNode
        Dim t As TreeView = Fld(main, "LIST_TREE")
        Dim found As TreeNode() = t.Nodes.Find("K" & k.uniqueID, True)
        Return If(found.Length = 0, Nothing, found(0))
    End Function
#End Region

    <Test, Timeout(60000)>
    Public Sub KeyboardOfEachTypeIsAdded()
        open_main()
        Dim items As String() = {"KBD1_MNU", "KBD6_MNU", "KBDD_MNU", "VVF_MNU", "VVFP_MNU", "ISP_MNU", "ATI_MNU"}
        Dim types As KbdType() = {KbdType.KBD1, KbdType.KBD6, KbdType.KBDD, KbdType.KBVVF, KbdType.KBVVFP, KbdType.KBISP1000, KbdType.KBATI1000}
        Dim panels As Type() = {GetType(KBD1_PAN), GetType(KBD6_PAN), GetType(KBDD_PAN), GetType(KBDVFF_PAN), GetType(KBDVVFP_PAN), GetType(ISP_1000_PAN), GetType(ISP_1000_PAN)}
        For n As Integer = 0 To items.Length - 1
            Click(main, items(n))
            Dim k As kbd.tKBD = ProjMan.kbds.Single(Function(x) x.type = types(n))
            ' bus 0, the first free address
            Assert.AreEqual("0." & (n + 1), k.busid, items(n))
            Assert.IsInstanceOf(panels(n), pan(k), items(n))
            StringAssert.EndsWith(k.name, tree_node(k).Text, items(n))
        Next
        Assert.AreEqual(7, ProjMan.kbds.Count)
    End Sub

    <Test, Timeout(60000)>
    Public Sub Kbd6KeyIsConfiguredAndCancelRestores()
        Dim zone As String = slu_zac(2)
        Dim r As sd.tREPO = ProjMan.get_repo(RepoType.SLU_REPO)
        r.add("allarme", "7", 12)
        ProjMan.update_repo(r, RepoType.SLU_REPO)
        Dim k As kbd.tKBD = new_kbd(KbdType.KBD6, "3")
        open_main()

        ' key 1: a message from the repository to the zone, priority 7
        Ui.WhenShown(Of KBD6_CONFIG)(Sub(f) Later(f, Sub()
                                                         Dim c As K6CFG_CTL = Child(Of K6CFG_CTL)(f)
                                                         CType(Fld(c, "KBD_NAME"), TextBox).Text = "Portineria"
                                                         Click(c, "K_BUT_1")
                                                         Click(c, "KBD_OK_BUT")
                                                     End Sub))
        Ui.WhenShown(Of KEY_CONFIG)(Sub(f) Later(f, Sub()
                                                        CType(Fld(f, "AUDIO_0"), ListBox).SelectedIndex = 0
                                                        Click(f, "INFO_AUDIO_0")
                                                        Dim dest As ComboBox = Fld(f, "DEF_DEST_LIST")
                                                        dest.SelectedIndex = dest.FindString(zone)
                                                        CType(Fld(f, "KEY_PTY_7"), RadioButton).Checked = True
                                                        Click(f, "OK_BUT")
                                                    End Sub))
        Ui.WhenShown(Of WAV_CONFIG)(Sub(f)
                                        CType(Fld(f, "WAV_LIST"), ListBox).SelectedItem = "allarme"
                                        Click(f, "OK_BUT")
                                    End Sub)
        Raise(pan(k), "OnDoubleClick")

        Dim saved As kbd.tKBD = ProjMan.get_kbd(k.uniqueID)
        Assert.AreEqual("Portineria", saved.name)
        Dim key As kbd.tKey = saved.keys(0)
        Assert.AreEqual(KeyType.MESSAGE_KEY, key.type)
        Assert.AreEqual(zone, key.exPACK.destination)
        Assert.AreEqual(7, key.exPACK.priority)
        Dim snd As exec_pack.soundPak = key.exPACK.payload
        Assert.AreEqual(AudioType.msg_BEST, snd.seq(0).type)
        Assert.AreEqual("allarme", snd.seq(0).info)
        Assert.AreEqual("Portineria", CType(Fld(pan(k), "NAME_FRONT_LAB"), Label).Text)

        ' a new name and a key edit, both cancelled
        Ui.WhenShown(Of KBD6_CONFIG)(Sub(f) Later(f, Sub()
                                                         Dim c As K6CFG_CTL = Child(Of K6CFG_CTL)(f)
                                                         CType(Fld(c, "KBD_NAME"), TextBox).Text = "Altro"
                                                         Click(c, "K_BUT_1")
                                                         Click(c, "KBD_CANC_BUT")
                                                     End Sub))
        Ui.WhenShown(Of KEY_CONFIG)(Sub(f) Later(f, Sub()
                                                        CType(Fld(f, "KEY_PTY_2"), RadioButton).Checked = True
                                                        Click(f, "KEY_CANC_BUT")
                                                    End Sub))
        Raise(pan(k), "OnDoubleClick")

        saved = ProjMan.get_kbd(k.uniqueID)
        Assert.AreEqual("Portineria", saved.name)
        Assert.AreEqual(7, saved.keys(0).exPACK.priority)
        Assert.AreEqual("Portineria", CType(Fld(pan(k), "NAME_FRONT_LAB"), Label).Text)
    End Sub

    <Test, Timeout(60000)>
    Public Sub TreeEditsReachThePanelAndItsDialog()
        Dim k As kbd.tKBD = new_kbd(KbdType.KBD6, "2")
        Dim key As New kbd.tKey
        key.type = KeyType.MIC_KEY
        key.exPACK.init_pack(PackType.SOUND_PACKET, False)
        k.set_key(0, key)
        ProjMan.update_kbd_proj(k)
        open_main()
        ' the tree's editor renames and moves the keyboard
        Dim tree As TreeView = Fld(main, "LIST_TREE")
        tree.SelectedNode = tree_node(k)
        Dim c As K6CFG_CTL = Child(Of K6CFG_CTL)(CType(Fld(main, "OBJ_CFG"), Panel))
        CType(Fld(c, "KBD_NAME"), TextBox).Text = "Direzione"
        CType(Fld(c, "KBD_BUS_ID"), ComboBox).SelectedItem = 30
        Click(c, "KBD_OK_BUT")
        Assert.AreEqual("Direzione", CType(Fld(pan(k), "NAME_FRONT_LAB"), Label).Text)
        Assert.AreEqual("BUS " & ProjMan.get_kbd(k.uniqueID).busid, CType(Fld(pan(k), "BUS_FRONT_LAB"), Label).Text)

        ' the panel's dialog starts from those edits, and its unchanged OK keeps them
        Dim shown As String = Nothing
        Ui.WhenShown(Of KBD6_CONFIG)(Sub(f) Later(f, Sub()
                                                         Dim d As K6CFG_CTL = Child(Of K6CFG_CTL)(f)
                                                         shown = CType(Fld(d, "KBD_NAME"), TextBox).Text
                                                         Click(d, "KBD_OK_BUT")
                                                     End Sub))
        Raise(pan(k), "OnDoubleClick")
        Assert.AreEqual("Direzione", shown)
        Assert.AreEqual("Direzione", ProjMan.get_kbd(k.uniqueID).name)
        Assert.AreEqual("30", ProjMan.get_kbd(k.uniqueID).id)

        ' a key deleted in the tree's editor stays deleted after its OK
        tree.SelectedNode = tree_node(k)
        c = Child(Of K6CFG_CTL)(CType(Fld(main, "OBJ_CFG"), Panel))
        CType(Fld(c, "kmnuDelKey"), ToolStripItem).Tag = "KEY0"
        Click(c, "kmnuDelKey")
        Click(c, "KBD_OK_BUT")
        Assert.AreEqual(KeyType.NONE, ProjMan.get_kbd(k.uniqueID).keys(0).type)
    End Sub

    <Test, Timeout(60000)>
    Public Sub KbddDialerKeyIsConfigured()
        Dim k As kbd.tKBD = new_kbd(KbdType.KBDD, "4")
        open_main()
        Ui.WhenShown(GetType(KBDD_PAN).Assembly.GetType("QUADAVO.KBDD_CONFIG"), Sub(f) Later(f, Sub()
                                                         Dim c As KDCFG_CTL = Child(Of KDCFG_CTL)(f)
                                                         Click(c, "DIAL_BUT")
                                                         Click(c, "KBD_OK_BUT")
                                                     End Sub))
        ' the dialer speaks to the number dialled: a microphone step, no destination to choose
        Ui.WhenShown(Of KEY_CONFIG)(Sub(f) Later(f, Sub()
                                                        Dim a0 As ListBox = Fld(f, "AUDIO_0")
                                                        a0.SelectedItem = convert_audio_names_type(AudioType.SpeechOrMicro)
                                                        Click(f, "OK_BUT")
                                                    End Sub))
        Raise(pan(k), "OnDoubleClick")

        Dim keys As List(Of kbd.tKey) = ProjMan.get_kbd(k.uniqueID).keys
        Assert.AreEqual(5, keys.Count)
        Assert.AreEqual(KeyType.DIALER_KEY, keys(4).type)
        Assert.AreEqual("F:F:F", keys(4).exPACK.destination)
        Dim snd As exec_pack.soundPak = keys(4).exPACK.payload
        Assert.AreEqual(AudioType.micman, snd.seq(0).type)
        Assert.IsTrue(keys.Take(4).All(Function(x) x.type = KeyType.NONE))
    End Sub

    <Test, Timeout(60000)>
    Public Sub KeyboardIsDeletedAndItsMiuOutputsReleased()
        ' a MIU in SLU slot 3 (address 3 + 16 * 1) whose output 1 a key closes
        Dim s As slu.tSLU = ProjMan.slu
        addMIU(3, s.slot, s.bus)
        Dim m As miu.tMIU = s.slot(3)
        m.used_out_mask = 3
        s.slot(3) = m
        ProjMan.update_slu_proj(s)
        Dim k As kbd.tKBD = new_kbd(KbdType.KBD6, "2")
        Dim key As New kbd.tKey
        key.type = KeyType.MESSAGE_KEY
        key.exPACK.init_pack(PackType.SOUND_PACKET, False)
        Dim snd As exec_pack.soundPak = key.exPACK.payload
        snd.seq(0).type = AudioType.GPIO_close
        snd.seq(0).info = "19"
        snd.seq(0).len = 1
        key.exPACK.payload = snd
        k.set_key(0, key)
        ProjMan.update_kbd_proj(k)
        ' a keyboard with a command key cannot be deleted
        Dim kept As kbd.tKBD = new_kbd(KbdType.KBD6, "3")
        Dim cmd As New kbd.tKey
        cmd.type = KeyType.CMD_KEY
        cmd.exPACK.init_pack(PackType.SOUND_PACKET, False)
        kept.set_key(6, cmd)
        ProjMan.update_kbd_proj(kept)
        open_main()

        Ui.AnswerBoxes(DialogResult.Yes)
        Click(pan(kept), "EliminaToolStripMenuItem")
        Assert.AreEqual({GetMess(384)}, Ui.boxes.ToArray)
        Assert.IsNotNull(pan(kept))
        Assert.IsTrue(ProjMan.kbds.Any(Function(x) x.uniqueID = kept.uniqueID))

        ' answering No keeps the keyboard and its MIU outputs
        Ui.AnswerBoxes(DialogResult.No)
        Click(pan(k), "EliminaToolStripMenuItem")
        Assert.IsNotNull(pan(k))
        Assert.AreEqual(3, ProjMan.miu(0).used_out_mask)

        Ui.AnswerBoxes(DialogResult.Yes)
        Click(pan(k), "EliminaToolStripMenuItem")

        Assert.IsNull(pan(k))
        Assert.IsFalse(ProjMan.kbds.Any(Function(x) x.uniqueID = k.uniqueID))
        Assert.AreEqual(2, ProjMan.miu(0).used_out_mask)
    End Sub

    <Test, Timeout(60000)>
    Public Sub KeyboardIsCloned()
        Dim zone As String = slu_zac(2)
        Dim k As kbd.tKBD = new_kbd(KbdType.KBD6, "1")
        Dim key As New kbd.tKey
        key.type = KeyType.MIC_KEY
        key.exPACK.init_pack(PackType.SOUND_PACKET, False)
        key.exPACK.destination = zone
        k.set_key(2, key)
        ProjMan.update_kbd_proj(k)
        open_main()

        Ui.WhenShown(Of cloneKBD)(Sub(f)
                                      CType(Fld(f, "kbdBOARD"), ListView).Items(0).Selected = True
                                      CType(Fld(f, "KBD_NAME"), TextBox).Text = "Copia"
                                      Click(f, "cloneBUT")
                                  End Sub)
        Click(main, "CLONE_BUT")

        Assert.AreEqual(2, ProjMan.kbds.Count)
        Dim copy As kbd.tKBD = ProjMan.kbds.Single(Function(x) x.uniqueID <> k.uniqueID)
        Assert.AreEqual("Copia", copy.name)
        Assert.AreEqual(KbdType.KBD6, copy.type)
        ' the first free address on the same bus
        Assert.AreEqual("0.2", copy.busid)
        Assert.AreEqual(KeyType.MIC_KEY, copy.keys(2).type)
        Assert.AreEqual(zone, copy.keys(2).exPACK.destination)
        Assert.IsInstanceOf(Of KBD6_PAN)(pan(copy))
        Assert.IsNotNull(tree_node(copy))
    End Sub

    <Test, Timeout(60000)>
    Public Sub GroupIsCreatedRenamedAndDeleted()
        Dim zone As String = slu_zac(2)
        slu_zac(3)
        open_main()
        Ui.AnswerBoxes(DialogResult.OK)
        Dim created, renamed As grp.tGRP()
        Ui.WhenShown(Of GRP_SEL)(Sub(f) Later(f, Sub()
                                                     Click(f, "NEW_GRP_BUT")
                                                     created = ProjMan.user_groups
                                                     Dim lst As ListView = Fld(f, "GRP_LSTW")
                                                     lst.Items(0).Selected = True
                                                     Ui.WhenShown(Of GRP_CFG)(Sub(g)
                                                                                  CType(Fld(g, "GRP_NAME"), TextBox).Text = "Piano terra"
                                                                                  Click(g, "OK_BUT")
                                                                              End Sub)
                                                     Click(f, "EDIT_GRP_BUT")
                                                     renamed = ProjMan.user_groups
                                                     lst.Items(0).Selected = True
                                                     Click(f, "DEL_GRP_BUT")
                                                     Click(f, "OK_BUT")
                                                 End Sub))
        ' a reserved name is refused; the dialog stays open for another (the edit's GRP_CFG is
        ' awaited only once this one is gone)
        Ui.WhenShown(Of GRP_CFG)(Sub(f) Later(f, Sub()
                                                     Dim t As TreeView = Fld(f, "zoneTREE")
                                                     t.Nodes.Find(zone, True)(0).Checked = True
                                                     CType(Fld(f, "GRP_NAME"), TextBox).Text = "vvf"
                                                     Click(f, "OK_BUT")
                                                     CType(Fld(f, "GRP_NAME"), TextBox).Text = "Piano 1"
                                                     Click(f, "OK_BUT")
                                                 End Sub))
        Click(main, "GRP_BUT")

        Assert.AreEqual({GetMess(418)}, Ui.boxes.ToArray)
        Assert.AreEqual(1, created.Length)
        Assert.AreEqual("Piano 1", created(0).name)
        Assert.AreEqual({zone}, created(0).members.ToArray)
        Assert.AreEqual(1, renamed.Length)
        Assert.AreEqual("Piano terra", renamed(0).name)
        Assert.AreEqual(created(0).fakebus, renamed(0).fakebus)
        Assert.AreEqual(0, ProjMan.user_groups.Length)
    End Sub

    <Test, Timeout(60000)>
    Public Sub DialEntryIsAddedAndDeleted()
        Dim zone As String = slu_zac(2)
        open_main()
        Ui.AnswerBoxes(DialogResult.Yes)
        Dim listed As Object()
        Dim editable As Boolean
        Ui.WhenShown(Of DIAL_SEL)(Sub(f) Later(f, Sub()
                                                      editable = Fld(f, "EDIT_BUT").Enabled Or Fld(f, "DEL_BUT").Enabled
                                                      Click(f, "NEW_BUT")
                                                      Dim lst As ListBox = Fld(f, "SEL_LST")
                                                      listed = lst.Items.Cast(Of Object).ToArray
                                                      lst.SelectedIndex = 0
                                                      Click(f, "DEL_BUT")
                                                      Click(f, "DIAL_DATA_OK")
                                                  End Sub))
        ' OK stores the entry and offers the next free id; Cancel closes
        Dim stored As sel.tDABENTRY
        Ui.WhenShown(Of DIAL_CFG)(Sub(f)
                                      Dim d As ComboBox = Fld(f, "DEST_CMB")
                                      d.SelectedIndex = d.FindString(zone)
                                      Click(f, "OK_BUT")
                                      stored = ProjMan.get_dab_entry(1)
                                      Click(f, "CANC_BUT")
                                  End Sub)
        Click(main, "DIAL_BUT")

        Assert.IsFalse(editable, "nothing is selected when the list opens")
        Assert.IsTrue(stored.isUsed)
        StringAssert.StartsWith(zone & " - ", stored.dest)
        Assert.AreEqual(zone, stored.addr)
        Assert.AreEqual({1}, listed)
        Assert.IsFalse(ProjMan.get_dab_entry(1).isUsed)
        Assert.IsFalse(ProjMan.dab_entries.Any(Function(e) e.isUsed))
    End Sub

    <Test, Timeout(60000)>
    Public Sub ProjectInfoIsStoredFromTheTreeRoot()
        open_main(False)
        Dim t As TreeView = Fld(main, "LIST_TREE")
        Dim obj As Panel = Fld(main, "OBJ_CFG")
        Dim root As TreeNode = t.Nodes("RADIX_NODE")
        t.SelectedNode = root.Nodes("SLU")
        t.SelectedNode = root
        ' locked: the password is hidden
        Assert.AreEqual("*"c, CType(Fld(Child(Of INFOCFG_CTL)(obj), "PROJPWD"), TextBox).PasswordChar)

        ObjManager.unlock_buttons()
        t.SelectedNode = root.Nodes("SLU")
        t.SelectedNode = root
        Dim c As INFOCFG_CTL = Child(Of INFOCFG_CTL)(obj)
        Assert.AreEqual("4321", CType(Fld(c, "PROJPWD"), TextBox).Text)
        Ui.AnswerBoxes(DialogResult.OK)
        ' a password of letters is refused and nothing is stored
        CType(Fld(c, "PROJAUTH"), TextBox).Text = "Rossi"
        CType(Fld(c, "PROJPWD"), TextBox).Text = "12ab"
        Click(c, "OK_BUT")
        Assert.AreEqual({GetMess(345)}, Ui.boxes.ToArray)
        Dim i As New info.tINFO
        ProjMan.get_project_info(i)
        Assert.AreEqual("tester", i.projauth)

        CType(Fld(c, "PROJNAME"), TextBox).Text = "Museo"
        CType(Fld(c, "PROJPWD"), TextBox).Text = "12345"
        Click(c, "OK_BUT")
        ProjMan.get_project_info(i)
        Assert.AreEqual("Rossi", i.projauth)
        Assert.AreEqual("Museo", i.projname)
        Assert.AreEqual(encPWD("12345"), i.pwd)
        Assert.AreNotEqual("12345", i.pwd)
        Assert.AreEqual("12345", ProjMan.password)
        StringAssert.EndsWith(" - Museo", main.Text)
        Assert.AreEqual("Museo", t.Nodes("RADIX_NODE").Text)
    End Sub

    <Test, Timeout(60000)>
    Public Sub LoginWithTheProjectPasswordOnly()
        open_main(False)
        Dim addKbd As ToolStripItem = Fld(main, "ADDKBD_BUT")
        For Each pwd As String In {"1234", "4321"}
            Ui.WhenShown(Of LOGIN_CFG)(Sub(f)
                                           CType(Fld(f, "PasswordTextBox"), TextBox).Text = pwd
                                           Click(f, "OK")
                                       End Sub)
            Click(main, "LOGIN_BUT")
            Dim unlocked As Boolean = pwd = "4321"
            Assert.AreEqual(unlocked, Area().Enabled, pwd)
            Assert.AreEqual(unlocked, CType(Fld(main, "OBJ_CFG"), Panel).Enabled, pwd)
            Assert.AreEqual(unlocked, addKbd.Enabled, pwd)
        Next
    End Sub

    <Test, Timeout(60000)>
    Public Sub DeviceUserPasswordsAreStored()
        open_main()
        Ui.AnswerBoxes(DialogResult.OK)
        ' each change asks in an input box (a plain Form), awaited only once the last one is gone;
        ' five digits are refused
        Dim change = Sub(f As Form, button As String, typed As String)
                         Ui.WhenShown(Of Form)(Sub(box)
                                                   Child(Of TextBox)(box).Text = typed
                                                   box.Controls.OfType(Of Button).First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                                               End Sub)
                         Click(f, button)
                     End Sub
        Dim shown As String()
        Ui.WhenShown(Of UNI_CFG)(Sub(f) Later(f, Sub()
                                                     change(f, "CHANGE_PASSW_2", "1234")
                                                     change(f, "CHANGE_PASSW_3", "12345")
                                                     change(f, "CHANGE_PASSW_3", "5678")
                                                     shown = {CType(Fld(f, "PWD_2"), Label).Text, CType(Fld(f, "PWD_3"), Label).Text}
                                                     Click(f, "OK_BUT")
                                                 End Sub))
        Click(main, "UNI_BUT")

        ' the dialog gives the main window back, and the save button takes the change
        Assert.IsTrue(main.Enabled)
        Assert.IsTrue(CType(Fld(main, "SAVE_BUT"), ToolStripItem).Enabled)
        Assert.AreEqual({"1234", "5678"}, shown)
        Assert.AreEqual({GetMess(347)}, Ui.boxes.ToArray)
        Assert.AreEqual("1234", ProjMan.pwd_2)
        Assert.AreEqual("5678", ProjMan.pwd_3)
    End Sub

    <Test, Timeout(60000)>
    Public Sub SoftwareKeyFlagsAreStored()
        slu_zac(2, True)
        open_main()
        Ui.AnswerBoxes(DialogResult.OK)
        Ui.WhenShown(Of UNL_CFG)(Sub(f) Later(f, Sub()
                                                     CType(Fld(f, "EN_MSG_ZAC"), CheckBox).Checked = True
                                                     CType(Fld(f, "EN_REC_MSG"), CheckBox).Checked = True
                                                     CType(Fld(f, "EN_VIRTUAL_KBD"), CheckBox).Checked = True
                                                     Click(f, "OK_BUT")
                                                 End Sub))
        Dim save As ToolStripItem = Fld(main, "SAVE_BUT")
        Assert.IsFalse(save.Enabled)
        Click(main, "UNL_BUT")
        ' the changed flags are a change of the project
        Assert.IsTrue(save.Enabled)
        Assert.IsTrue(ProjMan.get_swkey_status("ZAC_MSG"))
        Assert.IsTrue(ProjMan.get_swkey_status("REC_KBD"))
        Assert.IsTrue(ProjMan.get_swkey_status("VIRTUAL_KBD"))

        ' the ZAC uses its second message: that option stays, the others are cleared
        Ui.boxes.Clear()
        Ui.WhenShown(Of UNL_CFG)(Sub(f) Later(f, Sub()
                                                     CType(Fld(f, "EN_MSG_ZAC"), CheckBox).Checked = False
                                                     CType(Fld(f, "EN_REC_MSG"), CheckBox).Checked = False
                                                     Click(f, "OK_BUT")
                                                 End Sub))
        Click(main, "UNL_BUT")
        Assert.Contains(GetMess(171), Ui.boxes)
        Assert.IsTrue(ProjMan.get_swkey_status("ZAC_MSG"))
        Assert.IsFalse(ProjMan.get_swkey_status("REC_KBD"))
        Assert.IsTrue(ProjMan.get_swkey_status("VIRTUAL_KBD"))
    End Sub

End Class
