Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Funzioni
Imports QUADAVO

' Tests of the program's start (preMain, BEST_MAIN) and of the device jobs (compile, program, clock,
' event log, online button, software keys), through the forms as the program opens them, against
' the stand-in device in a folder of the test's own.
<TestFixture>
Public Class ProgramTests

    Private Const PWD As String = "54321"
    Private Const SERIAL As String = "2345678"
    Private dev As String
    Private pm As preMain

    <SetUp>
    Public Sub StartProgram()
        Ui.Reset()
        Ui.AnswerBoxes(DialogResult.OK)
        ' preMain reads the messages from Application.StartupPath, which under the test runner is
        ' the runner's folder: the test reads the copy next to tests.dll the same way.
        ReadMessageFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Messages.eng"))
        dev = Path.Combine(Path.GetTempPath(), "qdev_" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("QUADAVO_DEVICE", dev)
        Directory.CreateDirectory(dev)
        File.WriteAllText(Path.Combine(dev, "serial"), SERIAL)
        pm = New preMain
        pm.Show()
        Ui.Pump(50)
    End Sub

    <TearDown>
    Public Sub CloseProgram()
        Ui.AnswerBoxes(DialogResult.No)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is BEST_MAIN Then f.Close()
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Ui.Reset()
        If projectDIR IsNot Nothing AndAlso projectDIR.Exists Then projectDIR.Delete(True)
        If Directory.Exists(dev) Then Directory.Delete(dev, True)
    End Sub

    ''' <summary>A form of the program made as its opener makes it (Friend classes too).</summary>
    Private Function make(ByVal typeName As String, ByVal ParamArray args() As Object) As Form
        Return Activator.CreateInstance(GetType(BEST_MAIN).Assembly.GetType("QUADAVO." & typeName), args)
    End Function

    Private Function main_window() As BEST_MAIN
        Return Application.OpenForms.OfType(Of BEST_MAIN)().Single()
    End Function

    ''' <summary>
    ''' A new project set up in ProjMan, built by fill, saved, and opened by preMain the way its
    ''' new-project path opens it.
    ''' </summary>
    Private Function open_new_project(Optional ByVal fill As Action = Nothing) As BEST_MAIN
        Dim i As New info.tINFO
        i.projname = "qprog_" & Guid.NewGuid().ToString("N")
        i.pwd = encPWD(PWD)
        ProjMan.setup_project(i)
        If fill IsNot Nothing Then fill()
        ProjMan.save_project(projectFILE.FullName)
        ObjManager.start_best(projectFILE, pm)
        Ui.Pump(50)
        Return main_window()
    End Function

    ''' <summary>
    ''' ECU 1:2 with a ZAC in slot 2 whose message 0 is "allarme" (ZAC repository id 7, file
    ''' repo/007.zac), a keyboard 0.5 whose key 0 plays it on the ZAC (PTT), and DAB entry 12 on the
    ''' ZAC.
    ''' </summary>
    Private Sub fill_project()
        Dim r As sd.tREPO = ProjMan.get_repo(RepoType.ZAC_REPO)
        r.add("allarme", "7", 12)
        ProjMan.update_repo(r, RepoType.ZAC_REPO)
        Dim wav(43) As Byte
        Text.Encoding.ASCII.GetBytes("RIFF").CopyTo(wav, 0)
        BitConverter.GetBytes(36).CopyTo(wav, 4)
        File.WriteAllBytes(Path.Combine(repoSLUInfo.FullName, "007.zac"), wav)

        Dim e As New ecu.tECU("1:2")
        addZAC(2, e.slot, e.bus, False)
        Dim z As zac.tZAC = e.slot(2)
        z.msg_0.enable = True
        z.msg_0.msgfile = "allarme"
        e.slot(2) = z
        ProjMan.update_ecu_proj(e)

        Dim k As New kbd.tKBD(KbdType.KBD6)
        k.bus = "0"
        k.id = "5"
        Dim key As kbd.tKey = k.keys(0)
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

        Dim d As New sel.tDABENTRY
        d.init(12)
        d.dest = "1:2:2 - Atrio"
        ProjMan.dab_entry = d
    End Sub

    Private Function bin(ByVal name As String) As Byte()
        Return File.ReadAllBytes(Path.Combine(binDIR.FullName, name & ".bin"))
    End Function

    Private Function row(ByVal table() As Byte, ByVal len As Integer, ByVal i As Integer) As Byte()
        Return table.Skip(i * len).Take(len).ToArray()
    End Function

    ' ---------------------------------------------------------------- start and project window

    <Test, Timeout(60000)>
    Public Sub NewProjectOpensTheProjectWindowThatSavesReopensAndReturnsToTheStart()
        Dim name As String = "qprog_" & Guid.NewGuid().ToString("N")
        Ui.WhenShown(Of INFO_CONFIG)(Sub(f)
                                         Fld(f, "PROJNAME").Text = name
                                         Fld(f, "PROJPWD").Text = PWD
                                         Fld(f, "OK_BUT").PerformClick()
                                     End Sub)
        pm.new_project()
        Ui.Pump(50)

        Dim w As BEST_MAIN = main_window()
        Assert.IsFalse(pm.Visible)
        Assert.AreEqual(name, projectDIR.Name)
        Assert.IsTrue(CType(Fld(w, "areaBAM"), Panel).Controls.ContainsKey("MainSLU"))
        Assert.Greater(CType(Fld(w, "LIST_TREE"), TreeView).Nodes.Count, 0)

        ' Unlocked with the project's password, an added ECU enables the save button.
        Ui.WhenShown(Of LOGIN_CFG)(Sub(f)
                                       Fld(f, "PasswordTextBox").Text = PWD
                                       Fld(f, "OK").PerformClick()
                                   End Sub)
        CType(Fld(w, "LOGIN_BUT"), ToolStripItem).PerformClick()
        CType(Fld(w, "ADDECU_BUT"), ToolStripItem).PerformClick()
        CType(Fld(w, "SAVE_BUT"), ToolStripItem).PerformClick()
        Assert.IsFalse(CType(Fld(w, "SAVE_BUT"), ToolStripItem).Enabled)

        w.Close()
        Ui.Pump(50)
        Assert.IsTrue(pm.Visible)
        Assert.AreEqual(0, Application.OpenForms.OfType(Of BEST_MAIN)().Count())

        ProjMan.pre_init()
        pm.open_project(Path.Combine(DOC_PATH, "EV1000", "Projects", name, "Project.bpp"))
        Ui.Pump(50)
        w = main_window()
        Assert.AreEqual(1, ProjMan.ecu_count)
        Assert.IsTrue(CType(Fld(w, "areaBAM"), Panel).Controls.ContainsKey("MainSLU"))
        Assert.AreEqual(2, CType(Fld(w, "areaBAM"), Panel).Controls.Count)
    End Sub

    ' ---------------------------------------------------------------- device jobs

    <Test, Timeout(60000)>
    Public Sub CompileWritesTheRowsOfTheProject()
        open_new_project(AddressOf fill_project)
        make("COMPROGRAM_MAN", True)
        Ui.Pump(50)
        Assert.Contains(GetMess(40), Ui.boxes)

        ' One event (key 0 of keyboard 0.5 on the ZAC's destination), one pack, one slot, one SLU
        ' record, one keyboard, one destination (the ZAC's) and 1000 DAB rows.
        Assert.AreEqual({16, 32, 32, 204, 32, 32, 4000}, {"SRC", "PE", "SLOTS", "SLU", "KBD", "ADDR", "DAB"}.Select(Function(t) bin("tab" & t).Length).ToArray())
        ' event: plant 1, keyboard source (4), bus/id 5, key 0, pack 0, destination 0
        CollectionAssert.AreEqual(New Byte() {1, 4, 0, 5, 0, 0, 0, 0, 0, 0}, row(bin("tabSRC"), 16, 0).Take(10))
        ' slot 1:2:2: bus &H22, ZAC type 1, message 0 = repository id 7, message 0 enabled
        Dim slot() As Byte = bin("tabSLOTS")
        Assert.AreEqual({&H22, 1, 7, 0, 1}, {slot(0), slot(1), slot(14), slot(15), slot(22)})
        ' keyboard 0.5 with key 0 in PTT, the other keys off
        Dim kb() As Byte = bin("tabKBD")
        Assert.AreEqual({5, 1, &HFF}, {kb(0), kb(12), kb(14)})
        ' DAB entry 12 points at destination 0, the others are unused
        CollectionAssert.AreEqual(New Byte() {0, 0, 0, 0}, row(bin("tabDAB"), 4, 12))
        CollectionAssert.AreEqual(New Byte() {0, 0, &HFF, &HFF}, row(bin("tabDAB"), 4, 11))
        ' the DAB rows are read back with the other tables for the next compile
        Assert.AreEqual(1000, ObjManager.get_file_dab().Count)
    End Sub

    <Test, Timeout(120000)>
    Public Sub ProgrammingLeavesTheCompiledRowsOnTheDevice()
        open_new_project(AddressOf fill_project)
        make("COMPROGRAM_MAN", False)
        Ui.Pump(50)
        Assert.Contains(GetMess(296), Ui.boxes)
        For Each t In {"SRC:EV", "PE:EP", "ADDR:DP", "DAB:AB", "SLOTS:SC", "KBD:KB", "SLU:SLU_CFG"}
            Dim p() As String = t.Split(":"c)
            CollectionAssert.AreEqual(bin("tab" & p(0)), File.ReadAllBytes(Path.Combine(dev, p(1) & ".bin")), p(0))
        Next
        Assert.AreEqual(8, New FileInfo(Path.Combine(dev, "time.bin")).Length)
    End Sub

    <Test, Timeout(90000)>
    Public Sub AFailedCheckOrCompileProgramsNothing()
        ' A message that is not in the repository fails the check: its line is listed.
        open_new_project(Sub()
                             fill_project()
                             Dim e As ecu.tECU = ProjMan.get_ecu(0)
                             Dim z As zac.tZAC = e.slot(2)
                             z.msg_1.enable = True
                             z.msg_1.msgfile = "manca"
                             e.slot(2) = z
                             ProjMan.update_ecu_proj(e)
                         End Sub)
        Dim c As Form = make("COMPROGRAM_MAN", False)
        Ui.Pump(50)
        Assert.Contains(GetMess(287), Ui.boxes)
        StringAssert.Contains("manca", Fld(c, "progrStatLab").Text)
        Assert.IsFalse(binDIR.Exists AndAlso binDIR.GetFiles("*.bin").Any())
        c.Dispose()

        ' Valid again and compiled once, then a compile that fails half way: the tables of the
        ' previous compile are not sent.
        Dim e2 As ecu.tECU = ProjMan.get_ecu(0)
        Dim z2 As zac.tZAC = e2.slot(2)
        z2.msg_1.enable = False
        e2.slot(2) = z2
        ProjMan.update_ecu_proj(e2)
        make("COMPROGRAM_MAN", True)
        binDIR.CreateSubdirectory("tableKBD.txt")
        Ui.boxes.Clear()
        make("COMPROGRAM_MAN", False)
        Ui.Pump(50)
        Assert.Contains(GetMess(287), Ui.boxes)
        Assert.IsFalse(Ui.boxes.Contains("Project compiled - starting program"))
        CollectionAssert.AreEquivalent({"serial"}, Directory.GetFiles(dev).Select(Function(f) Path.GetFileName(f)))
    End Sub

    <Test, Timeout(60000)>
    Public Sub TheEventLogIsListedAndExported()
        Dim log(63) As Byte
        ' ZAC LINE FAIL on bus 2:2, payload 0x1234, 6/5/2024 10:20:30, "Linea"
        Array.Copy(New Byte() {24, &H22, &H34, &H12, 30, 20, 10, 1, 6, 5}, log, 10)
        BitConverter.GetBytes(CUShort(2024)).CopyTo(log, 10)
        Text.Encoding.Unicode.GetBytes("Linea").CopyTo(log, 12)
        ' SYS POWER ON, 7/5/2024 08:00:00, "Acceso"
        Array.Copy(New Byte() {1, &H10, 0, 0, 0, 0, 8, 2, 7, 5}, 0, log, 32, 10)
        BitConverter.GetBytes(CUShort(2024)).CopyTo(log, 42)
        Text.Encoding.Unicode.GetBytes("Acceso").CopyTo(log, 44)
        File.WriteAllBytes(Path.Combine(dev, "log.bin"), log)
        open_new_project()

        Dim f As LOG_CFG = New LOG_CFG()
        Dim items As ListView.ListViewItemCollection = CType(Fld(f, "LOG_LST"), ListView).Items
        Dim first() As String = items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(i) i.Text).ToArray()
        Assert.AreEqual({"0", "ZAC LINE FAIL", "2:2", New Date(2024, 5, 6, 10, 20, 30).ToString(), "0x1234"}, first.Take(5).ToArray())
        Assert.AreEqual("Linea", first(5).TrimEnd(ChrW(0)))
        Assert.AreEqual("SYS POWER ON", items(1).SubItems(1).Text)

        CType(Fld(f, "EXP_BUT"), Button).PerformClick()
        Dim lines() As String = File.ReadAllLines(Path.Combine(projectDIR.FullName, "Logs.txt"))
        StringAssert.Contains(New Date(2024, 5, 6, 10, 20, 30).ToString() & vbTab & "ZAC LINE FAIL", lines(0))
        StringAssert.Contains(New Date(2024, 5, 7, 8, 0, 0).ToString() & vbTab & "SYS POWER ON", lines(1))
    End Sub

    <Test, Timeout(60000)>
    Public Sub TheClockShowsTheDeviceTimeAndIsSetToNow()
        open_new_project()
        ' the device's clock was set to 6 May 2024 10:20:30 (a Monday) just now
        Directory.CreateDirectory(dev)
        File.WriteAllBytes(Path.Combine(dev, "time.bin"), {30, 20, 10, 1, 6, 5, 232, 7})
        Ui.WhenShown(Of timeMAN)(Sub(f) f.Close())
        Dim t As New timeMAN
        Dim shown As Date = Date.Parse(CType(Fld(t, "Label1"), Label).Text)
        Assert.That(shown, [Is].EqualTo(New Date(2024, 5, 6, 10, 20, 30)).Within(TimeSpan.FromSeconds(5)))
        t.ShowDialog()
        Dim sent() As Byte = File.ReadAllBytes(Path.Combine(dev, "time.bin"))
        Assert.That(extractTime(sent, 0), [Is].EqualTo(Now).Within(TimeSpan.FromSeconds(5)))
        Assert.AreEqual(CInt(Now.DayOfWeek), sent(3))
    End Sub

    <Test, Timeout(60000)>
    Public Sub OnlineButtonFollowsTheDevice()
        Dim w As BEST_MAIN = open_new_project()
        Dim online As ToolStripItem = Fld(w, "ONLINE_BUT")
        Assert.IsTrue(online.Enabled)
        Assert.AreEqual(SERIAL, serialID)
        UsbManager.disconnect()
        Ui.Pump(50)
        Assert.IsFalse(online.Enabled)
    End Sub

    <Test, Timeout(60000)>
    Public Sub KeyRequestHoldsTheSerialNumberAndTheOption()
        open_new_project()
        Ui.WhenShown(Of SWKEY_ASK)(Sub(f)
                                       Fld(f, "EN_VIRTUAL_KBD").Checked = True
                                       Try
                                           Fld(f, "OK_BUT").PerformClick()
                                       Catch ex As ComponentModel.Win32Exception
                                           ' Mono here opens no .txt with the desktop's program
                                           ' (Access denied); the request is written before.
                                           f.Close()
                                       End Try
                                   End Sub)
        Dim a As New SWKEY_ASK
        a.ShowDialog()
        Dim req As String = File.ReadAllText(Path.Combine(projectDIR.FullName, "SoftwareKeyRequest.txt"))
        StringAssert.Contains(SERIAL, req)
        StringAssert.Contains("VIRTUAL_KBD", req)
        StringAssert.Contains("16-" & SERIAL & "-2", req)
    End Sub

    <Test, Timeout(60000)>
    Public Sub AnEnteredKeyIsRefusedByTheDevice()
        open_new_project()
        Ui.WhenShown(Of SWKEY_CFG)(Sub(f)
                                       Fld(f, "PWD_0").Text = "000AA"
                                       Fld(f, "PWD_1").Text = "00000"
                                       Fld(f, "PWD_2").Text = "00000"
                                       Fld(f, "PWD_3").Text = "00000"
                                       ' Clicked from the dialog's own loop: the refusal box is answered by Ui's timer.
                                       f.BeginInvoke(Sub()
                                                         Fld(f, "UNL_BUT").PerformClick()
                                                         f.Close()
                                                     End Sub)
                                   End Sub)
        Dim k As New SWKEY_CFG
        k.ShowDialog()
        Assert.AreEqual({GetMess(234)}, Ui.boxes.ToArray())
    End Sub

End Class
