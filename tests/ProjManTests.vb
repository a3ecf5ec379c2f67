Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Funzioni

' Tests of the open project (ProjMan): a new project edited, saved and opened again; restore after
' an edit; removing the last ECU and keyboards.
<TestFixture>
Public Class ProjManTests

    Private iniBackup As String

    <SetUp>
    Public Sub NewProject()
        ' opening a project writes its ZAC defaults back to HW_CFGFILE: keep the user's file
        iniBackup = If(File.Exists(HW_CFGFILE), File.ReadAllText(HW_CFGFILE), Nothing)
        Dim i As New info.tINFO
        i.projname = "qtest_" & Guid.NewGuid().ToString("N")
        i.projauth = "tester"
        i.pwd = encPWD("4321")
        i.projdate = New Date(2024, 5, 6)
        ProjMan.setup_project(i)
    End Sub

    <TearDown>
    Public Sub RemoveProject()
        projectDIR.Delete(True)
        If iniBackup Is Nothing Then File.Delete(HW_CFGFILE) Else File.WriteAllText(HW_CFGFILE, iniBackup)
    End Sub

    Private Function new_kbd(ByVal id As String) As kbd.tKBD
        Dim k As New kbd.tKBD(KbdType.KBD6)
        k.uniqueID = CLng(id) + 1000
        k.bus = "0"
        k.id = id
        Return k
    End Function

    <Test>
    Public Sub SavedProjectOpensBackToTheSameModel()
        Assert.AreEqual(Path.Combine(DOC_PATH, "EV1000", "Projects", projectDIR.Name, "Project.bpp"), projectFILE.FullName)
        Assert.IsTrue(projectFILE.Exists)

        Dim e As New ecu.tECU("1:2")
        addZAC(2, e.slot, e.bus, False)
        addMML(3, e.slot, e.bus)
        ProjMan.update_ecu_proj(e)

        Dim k As kbd.tKBD = new_kbd("5")
        Dim key As New kbd.tKey
        key.type = KeyType.MESSAGE_KEY
        key.exPACK.init_pack(PackType.SOUND_PACKET, False)
        key.exPACK.name = "Evacuazione"
        key.exPACK.destination = "1:2:2"
        Dim snd As exec_pack.soundPak = key.exPACK.payload
        snd.seq(0).type = AudioType.msg_BEST
        snd.seq(0).info = "allarme"
        key.exPACK.payload = snd
        k.set_key(0, key)
        ProjMan.update_kbd_proj(k)

        Dim g As New grp.tGRP
        g.name = "Piano 1"
        g.clear_members()
        g.member = "1:2:2"
        ProjMan.update_user_group_proj(g)

        Dim d As New sel.tDABENTRY
        d.init(12)
        d.dest = "1:2:2 - Atrio"
        ProjMan.dab_entry = d

        Dim r As sd.tREPO = ProjMan.get_repo(RepoType.ZAC_REPO)
        r.add("allarme", "7", 12)
        ProjMan.update_repo(r, RepoType.ZAC_REPO)
        ProjMan.set_swkey_status("REC_KBD", True)
        ProjMan.pwd_2 = "1234"

        ProjMan.save_project(projectFILE.FullName)
        ProjMan.pre_init()
        Assert.AreEqual(0, ProjMan.ecu_count)
        ProjMan.open_project(New FileInfo(projectFILE.FullName))

        Dim inf As New info.tINFO
        ProjMan.get_project_info(inf)
        Assert.AreEqual("tester", inf.projauth)
        Assert.AreEqual(New Date(2024, 5, 6), inf.projdate)
        Assert.AreEqual("4321", ProjMan.password)
        Assert.AreEqual(1, ProjMan.ecu_count)
        Dim e2 As ecu.tECU = ProjMan.get_ecu(0)
        Assert.AreEqual("1:2", e2.bus)
        Assert.AreEqual(CType(e.slot(2), zac.tZAC).name, CType(e2.slot(2), zac.tZAC).name)
        Assert.AreEqual("1:2:2", CType(e2.slot(3), mml.tMML).slotZac)
        Dim k2 As kbd.tKBD = ProjMan.get_kbd(k.uniqueID)
        Assert.AreEqual("0.5", k2.busid)
        Assert.AreEqual(KeyType.MESSAGE_KEY, k2.keys(0).type)
        Assert.AreEqual("Evacuazione", k2.keys(0).exPACK.name)
        Assert.AreEqual("1:2:2", k2.keys(0).exPACK.destination)
        Assert.AreEqual("allarme", CType(k2.keys(0).exPACK.payload, exec_pack.soundPak).seq(0).info)
        Assert.AreEqual(1, ProjMan.user_groups.Length)
        CollectionAssert.AreEqual({"1:2:2"}, ProjMan.user_groups(0).members)
        Assert.AreEqual("1:2:2 - Atrio", ProjMan.get_dab_entry(12).dest)
        Assert.AreEqual(1000, ProjMan.dab_entries.Count)
        Assert.AreEqual("007", get_repo_entry(RepoType.ZAC_REPO, "allarme"))
        Assert.IsTrue(ProjMan.get_swkey_status("REC_KBD"))
        Assert.AreEqual("1234", ProjMan.pwd_2)
        Assert.IsTrue(get_wav_utilization("allarme").isUsed)
    End Sub

    <Test>
    Public Sub RestoreAfterAnEditGivesBackTheStoredCopy()
        Dim e As New ecu.tECU("1:2")
        addZAC(2, e.slot, e.bus, False)
        ProjMan.update_ecu_proj(e)
        e.slot.Remove(2)
        addSAC(2, e.slot, e.bus)
        ProjMan.restore_ecu_proj(e)
        Assert.IsInstanceOf(Of zac.tZAC)(e.slot(2))
        Assert.IsInstanceOf(Of zac.tZAC)(ProjMan.get_ecu(0).slot(2))

        Dim k As kbd.tKBD = new_kbd("9")
        ProjMan.update_kbd_proj(k)
        k = ProjMan.get_kbd(k.uniqueID)
        Dim kk As kbd.tKey = k.keys(1)
        kk.exPACK.init_pack(PackType.SOUND_PACKET, False)
        k.set_key(1, kk)
        k.name = "cambiato"
        ProjMan.restore_kbd_proj(k)
        Assert.AreNotEqual("cambiato", k.name)
        Assert.AreEqual(PackType.NONE, k.keys(1).exPACK.type)
    End Sub

    <Test>
    Public Sub LastEcuAndKeyboardsAreRemoved()
        ProjMan.update_ecu_proj(New ecu.tECU("1:2"))
        ProjMan.update_ecu_proj(New ecu.tECU("1:3"))
        ProjMan.remove_ecu_from_project()
        Assert.AreEqual(1, ProjMan.ecu_count)
        Assert.AreEqual("1:2", ProjMan.get_ecu(0).bus)

        Dim a As kbd.tKBD = new_kbd("1")
        Dim b As kbd.tKBD = new_kbd("2")
        Dim c As kbd.tKBD = new_kbd("3")
        ProjMan.update_kbd_proj(a)
        ProjMan.update_kbd_proj(b)
        ProjMan.update_kbd_proj(c)
        CollectionAssert.DoesNotContain(ProjMan.get_valid_kbd_addresses(0, 0), 2)
        ProjMan.kbd_from_project -= a
        ProjMan.kbd_from_project.remove(b)
        ProjMan.kbd_from_project = c
        Assert.AreEqual(0, ProjMan.kbds.Count)
        CollectionAssert.Contains(ProjMan.get_valid_kbd_addresses(0, 0), 2)
    End Sub

End Class
