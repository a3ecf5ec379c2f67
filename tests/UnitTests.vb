Imports System.Reflection
Imports QUADAVO
Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Funzioni

' Tests of the units and their cards as the project window drives them: the SLU and ECU panels,
' their slot menus and editors, inputs, ZAC defaults, manual messages, music volume and the drawing.
<TestFixture>
Public Class UnitTests

    Private main As BEST_MAIN
    Private dev As String
    Private iniBackup As String
    Private failure As Exception

    <SetUp>
    Public Sub NewProject()
        Ui.Reset()
        dev = Path.Combine(Path.GetTempPath(), "qdev_" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("QUADAVO_DEVICE", dev)
        iniBackup = If(File.Exists(HW_CFGFILE), File.ReadAllText(HW_CFGFILE), Nothing)
        Dim i As New info.tINFO
        i.projname = "qunit_" & Guid.NewGuid().ToString("N")
        i.projauth = "tester"
        i.pwd = encPWD("4321")
        i.projdate = New Date(2024, 5, 6)
        ProjMan.setup_project(i)
    End Sub

    <TearDown>
    Public Sub CloseProject()
        Ui.Reset()
        Dim ex As Exception = failure
        failure = Nothing
        If main IsNot Nothing Then
            ' Nothing asks to save: the test's window is dropped with the project.
            Dim s As ToolStripItem = Fld(main, "SAVE_BUT")
            s.Enabled = False
            Dim pre As New preMain
            main.Owner = pre
            main.Close()
            pre.Dispose()
            main.Dispose()
            main = Nothing
        End If
        projectDIR.Delete(True)
        If Directory.Exists(dev) Then Directory.Delete(dev, True)
        If iniBackup Is Nothing Then File.Delete(HW_CFGFILE) Else File.WriteAllText(HW_CFGFILE, iniBackup)
        If ex IsNot Nothing Then Assert.Fail("dialog: " & ex.ToString)
    End Sub

#Region "helpers"
    ''' <summary>The project window on the current project, shown and unlocked with its password.</summary>
    Private Sub open_main()
        main = New BEST_MAIN(projectFILE)
        main.Show()
        Answer(Of LOGIN_CFG)(Sub(f)
                                 CType(Fld(f, "PasswordTextBox"), TextBox).Text = "4321"
                                 Click(f, "OK")
                             End Sub)
        CType(Fld(main, "LOGIN_BUT"), ToolStripItem).PerformClick()
        Assert.IsTrue(area.Enabled)
    End Sub

    ''' <summary>
    ''' Ui.WhenShown, with act run from the dialog's message queue rather than Ui's timer (Mono
    ''' does not fire a timer again while its tick runs, so a dialog act opens is answered too).
    ''' A fault in act closes the dialog, so the test does not hang, and fails the test.
    ''' </summary>
    Private Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        Ui.WhenShown(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                      Try
                                                                          act(f)
                                                                      Catch ex As Exception
                                                                          failure = ex
                                                                          f.Close()
                                                                      End Try
                                                                  End Sub)))
    End Sub

    ''' <summary>An expansion unit 1:2 with a ZAC in slot 2 (so there is a destination), stored in the project.</summary>
    Private Shared Function ecu_with_zac(ByVal isAB As Boolean) As ecu.tECU
        Dim e As New ecu.tECU("1:2")
        addZAC(2, e.slot, e.bus, isAB)
        ProjMan.update_ecu_proj(e)
        Return e
    End Function

    Private ReadOnly Property area() As Panel
        Get
            Return Fld(main, "areaBAM")
        End Get
    End Property

    Private Function pan(ByVal name As String) As Control
        Return area.Controls(name)
    End Function

    ''' <summary>Right click on slot n of a unit panel, then the item of the menu it shows.</summary>
    Private Shared Sub slot_menu(ByVal unitPan As Control, ByVal slotINT As Integer, ByVal item As String)
        Dim slot As Control = unitPan.Controls.Find("SLOT_" & slotINT, True)(0)
        slot.GetType().GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(slot, {New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0)})
        Ui.Pump(50)
        Click(unitPan, item)
        CType(Fld(unitPan, "mnuSLOT"), ContextMenuStrip).Close()
    End Sub

    Private ReadOnly Property saved() As Boolean
        Get
            Return CType(Fld(main, "SAVE_BUT"), ToolStripItem).Enabled
        End Get
    End Property
#End Region

    <Test, Timeout(60000)>
    Public Sub SluEditIsStoredAndCancelRestores()
        open_main()
        Dim slu As Control = pan("MainSLU")
        Answer(Of SLU_CONFIG)(Sub(f)
                                  Dim c As SLUCFG_CTL = Child(Of SLUCFG_CTL)(f)
                                  CType(Fld(c, "SLU_NAME"), TextBox).Text = "Centrale"
                                  CType(Fld(c, "EN_SHARE"), CheckBox).Checked = True
                                  CType(Fld(c, "LOOP_ID"), NumericUpDown).Value = 3
                                  Click(c, "OK_BUT")
                              End Sub)
        Raise(slu, "OnDoubleClick")
        Assert.AreEqual("Centrale", ProjMan.slu.name)
        Assert.IsTrue(ProjMan.slu.hasSHR)
        Assert.AreEqual(3, ProjMan.slu.slu_loop_id)

        Answer(Of SLU_CONFIG)(Sub(f)
                                  Dim c As SLUCFG_CTL = Child(Of SLUCFG_CTL)(f)
                                  CType(Fld(c, "SLU_NAME"), TextBox).Text = "Altro"
                                  Click(c, "CANC_BUT")
                              End Sub)
        Raise(slu, "OnDoubleClick")
        Assert.AreEqual("Centrale", ProjMan.slu.name)
    End Sub

    <Test, Timeout(60000)>
    Public Sub EcuIsAddedConfiguredAndOnlyTheLastEmptyOneDeleted()
        open_main()
        Click(main, "ADDECU_BUT")
        Click(main, "ADDECU_BUT")
        Assert.AreEqual(2, ProjMan.ecu_count)
        Assert.AreEqual("1:3", ProjMan.get_ecu(1).bus)
        Dim e2 As Control = pan("ECU_2"), e3 As Control = pan("ECU_3")
        Assert.AreEqual(pan("MainSLU").Bottom, e2.Top)
        Assert.AreEqual(e2.Bottom, e3.Top)

        Answer(Of ECU_CONFIG)(Sub(f)
                                  Dim c As ECUCFG_CTL = Child(Of ECUCFG_CTL)(f)
                                  CType(Fld(c, "EN_SPARE"), CheckBox).Checked = True
                                  Click(c, "OK_BUT")
                              End Sub)
        Raise(e3, "OnDoubleClick")
        Assert.IsTrue(ProjMan.get_ecu(1).hasBCK)
        ' a ZAC edited from the unit's dialog to control the amplifier switches the spare one on
        Answer(Of ZAC_CONFIG)(Sub(f) Click(Child(Of ZACCFG_CTL)(f), "OK_BUT"))
        slot_menu(e2, 2, "slotZACA")
        Answer(Of ECU_CONFIG)(Sub(f)
                                  Dim c As ECUCFG_CTL = Child(Of ECUCFG_CTL)(f)
                                  Answer(Of ZAC_CONFIG)(Sub(z)
                                                            Dim zc As ZACCFG_CTL = Child(Of ZACCFG_CTL)(z)
                                                            CType(Fld(zc, "AMP_CTRL"), CheckBox).Checked = True
                                                            Click(zc, "OK_BUT")
                                                        End Sub)
                                  c.edit_zac(2, False)
                                  Click(c, "OK_BUT")
                              End Sub)
        Raise(e2, "OnDoubleClick")
        Assert.IsTrue(ProjMan.get_ecu(0).hasBCK)

        Ui.AnswerBoxes(DialogResult.Yes)
        Click(e2, "DELETE_BUT")           ' not the last unit
        Assert.AreEqual(2, ProjMan.ecu_count)
        Assert.AreEqual(GetMess(Cod_Mss.DEL_LAST_ECU), Ui.boxes.Last)
        Answer(Of MIU_CONFIG)(Sub(f) Click(Child(Of MIUCFG_CTL)(f), "OK_BUT"))
        slot_menu(e3, 2, "slotMIU")
        Click(e3, "DELETE_BUT")           ' not empty
        Assert.AreEqual(2, ProjMan.ecu_count)
        Assert.AreEqual(GetMess(Cod_Mss.DEL_SLOTS), Ui.boxes.Last)
        slot_menu(e3, 2, "slotDEL")
        Click(e3, "DELETE_BUT")
        Assert.AreEqual(1, ProjMan.ecu_count)
        Assert.IsNull(pan("ECU_3"))
        Assert.AreEqual(0, CType(Fld(main, "LIST_TREE"), TreeView).Nodes.Find("ECU_1", True).Length)
    End Sub

    <Test, Timeout(60000)>
    Public Sub CardsAreAddedEditedAndDeletedThroughTheEcuSlotMenu()
        ProjMan.update_ecu_proj(New ecu.tECU("1:2"))
        open_main()
        Dim ep As Control = pan("ECU_2")

        ' The slot menus offer no SAC: the ZAC editor names one for the empty slot to its right.
        Answer(Of ZAC_CONFIG)(Sub(f)
                                  Dim c As ZACCFG_CTL = Child(Of ZACCFG_CTL)(f)
                                  CType(Fld(c, "SAC_NAME"), TextBox).Text = "Ampli"
                                  Click(c, "OK_BUT")
                              End Sub)
        slot_menu(ep, 2, "slotZACA")
        Dim s As sac.tSAC = ProjMan.get_ecu(0).slot(3)
        Assert.AreEqual("Ampli", s.name)
        Assert.AreEqual("1:2:2", s.slotZac)
        ' the project tree shows the new cards
        Dim node As TreeNode = CType(Fld(main, "LIST_TREE"), TreeView).Nodes.Find("ECU_0", True)(0)
        Assert.AreEqual("Ampli", node.Nodes("Z3").Text)

        Answer(Of SAC_CONFIG)(Sub(f)
                                  Dim c As SACCFG_CTL = Child(Of SACCFG_CTL)(f)
                                  CType(Fld(c, "SAC_NAME"), TextBox).Text = "Amplificatore"
                                  CType(Fld(c, "RadioButton3"), RadioButton).Checked = True
                                  Click(c, "OK_BUT")
                              End Sub)
        slot_menu(ep, 3, "slotMOD")
        Assert.AreEqual("Amplificatore", CType(ProjMan.get_ecu(0).slot(3), sac.tSAC).name)
        Assert.AreEqual(6, CType(ProjMan.get_ecu(0).slot(2), zac.tZAC).auto_vol)

        Answer(Of ZAC_CONFIG)(Sub(f)
                                  Dim c As ZACCFG_CTL = Child(Of ZACCFG_CTL)(f)
                                  CType(Fld(c, "ZAC_NAME"), TextBox).Text = "Atrio"
                                  CType(Fld(c, "EN_SECONDA_LINEA"), CheckBox).Checked = True
                                  Click(c, "OK_BUT")
                              End Sub)
        slot_menu(ep, 4, "slotZACAB")
        Dim z As zac.tZAC = ProjMan.get_ecu(0).slot(4)
        Assert.AreEqual("Atrio", z.name)
        Assert.AreEqual("AB", z.tipo_zac)
        Assert.IsTrue(z.en_seconda_linea)

        Answer(Of MML_CONFIG)(Sub(f)
                                  Dim c As MMLCFG_CTL = Child(Of MMLCFG_CTL)(f)
                                  CType(Fld(c, "MML_NAME"), TextBox).Text = "Musica"
                                  Click(c, "OK_BUT")
                              End Sub)
        slot_menu(ep, 5, "slotMML")
        Assert.AreEqual("Musica", CType(ProjMan.get_ecu(0).slot(5), mml.tMML).name)
        Assert.IsTrue(CType(ProjMan.get_ecu(0).slot(4), zac.tZAC).en_mml)

        Answer(Of MIU_CONFIG)(Sub(f)
                                  Dim c As MIUCFG_CTL = Child(Of MIUCFG_CTL)(f)
                                  CType(Fld(c, "MIU_NAME"), TextBox).Text = "Interfaccia"
                                  CType(Fld(c, "EN_OUT_2"), CheckBox).Checked = True
                                  Click(c, "OK_BUT")
                              End Sub)
        slot_menu(ep, 6, "slotMIU")
        Dim m As miu.tMIU = ProjMan.get_ecu(0).slot(6)
        Assert.AreEqual("Interfaccia", m.name)
        Assert.IsTrue(m.out_2)

        ' a cancelled new zone is neither kept nor drawn
        Answer(Of ZAC_CONFIG)(Sub(f) Click(Child(Of ZACCFG_CTL)(f), "CANC_BUT"))
        slot_menu(ep, 7, "slotZACA")
        Assert.IsFalse(ProjMan.get_ecu(0).slot.ContainsKey(7))
        Assert.IsFalse(ep.Controls.Find("SLOT_8", True)(0).Enabled)

        ' Only the last card goes; the MML's ZAC then no longer claims it.
        Ui.AnswerBoxes(DialogResult.OK)
        slot_menu(ep, 5, "slotDEL")
        Assert.IsTrue(ProjMan.get_ecu(0).slot.ContainsKey(5))
        slot_menu(ep, 6, "slotDEL")
        slot_menu(ep, 5, "slotDEL")
        Assert.AreEqual(3, ProjMan.get_ecu(0).slot.Count)
        Assert.IsFalse(CType(ProjMan.get_ecu(0).slot(4), zac.tZAC).en_mml)
    End Sub

    <Test, Timeout(60000)>
    Public Sub InputEditedThroughGpiConfigIsStoredByTheCaller()
        ecu_with_zac(False)
        open_main()
        Answer(Of SLU_CONFIG)(Sub(f)
                                  Dim c As SLUCFG_CTL = Child(Of SLUCFG_CTL)(f)
                                  Answer(Of GPI_CONFIG)(Sub(g)
                                                            CType(Fld(g, "GPI_MODE"), ComboBox).SelectedIndex = 1
                                                            CType(Fld(g, "GPI_DURATION"), NumericUpDown).Value = 5
                                                            CType(Fld(g, "PE_NAME"), TextBox).Text = "Ingresso"
                                                            CType(Fld(g, "DEF_DEST_LIST"), ListControl).SelectedIndex = 0
                                                            CType(Fld(g, "AUDIO_0"), ListBox).SelectedItem = convert_audio_names_type(AudioType.SpeechOrMicro)
                                                            Click(g, "OK_BUT")
                                                        End Sub)
                                  Click(Fld(c, "PAN_GPI"), "EN_GPI_0")
                                  Click(c, "OK_BUT")
                              End Sub)
        Raise(pan("MainSLU"), "OnDoubleClick")
        Dim g0 As Strutture.gpiconf = ProjMan.slu.gpi0
        Assert.AreEqual(GPIEN.GPI_ON, g0.ENABLE)
        Assert.AreEqual(1, CInt(g0.MODE))
        Assert.AreEqual(5, g0.DURATION)
        Assert.AreEqual("Ingresso", g0.exPack.name)
        Assert.AreEqual(AudioType.SpeechOrMicro, CType(g0.exPack.payload, exec_pack.soundPak).seq(0).type)
    End Sub

    <Test, Timeout(60000)>
    Public Sub DefaultZacWritesTheHardwareFileThatTheProjectReadsBack()
        open_main()
        Answer(Of DefaultZac)(Sub(f)
                                  CType(Fld(f, "LINE_V"), NumericUpDown).Value = 110
                                  CType(Fld(f, "LINE_TEST_WINDOW"), NumericUpDown).Value = 7
                                  Click(f, "OK_BUT")
                              End Sub)
        Click(main, "DEFZAC_BUT")
        StringAssert.Contains("Tensione_linea = 110", File.ReadAllText(HW_CFGFILE))
        Assert.AreEqual(110, ProjMan.default_zac_settings.line_v)
        Assert.AreEqual(7, ProjMan.default_zac_settings.line_test_window)
    End Sub

    <Test, Timeout(60000)>
    Public Sub ManualMessagesAreStoredInTheSlu()
        ecu_with_zac(False)
        open_main()
        Answer(Of MANUAL_MSG_CONFIG)(Sub(f)
                                         Answer(Of GPI_CONFIG)(Sub(g)
                                                                   CType(Fld(g, "PE_NAME"), TextBox).Text = "Evacuazione"
                                                                   CType(Fld(g, "DEF_DEST_LIST"), ListControl).SelectedIndex = 0
                                                                   CType(Fld(g, "AUDIO_0"), ListBox).SelectedItem = convert_audio_names_type(AudioType.SpeechOrMicro)
                                                                   Click(g, "OK_BUT")
                                                               End Sub)
                                         CType(Fld(f, "EN_MMSG_SD1"), CheckBox).Checked = True
                                         Click(f, "MMSG_BUTT_0")
                                         CType(Fld(f, "NoStopTime"), NumericUpDown).Value = 12
                                         Click(f, "OK_BUT")
                                     End Sub)
        Click(main, "MMSG_BUT")
        Dim s As slu.tSLU = ProjMan.slu
        Assert.AreEqual("Evacuazione", s.mgpi1.exPack.name)
        Assert.AreEqual(1, CInt(s.mgpi1.ENABLE))
        Assert.AreEqual(12, s.manual_msg_time)

        ' Opened again, the dialog shows what the SLU holds.
        Dim shown As String = Nothing
        Answer(Of MANUAL_MSG_CONFIG)(Sub(f)
                                         shown = CType(Fld(f, "MMSG_NAME_SD1"), Control).Text & CType(Fld(f, "NoStopTime"), NumericUpDown).Value
                                         Click(f, "CANC_BUT")
                                     End Sub)
        Click(main, "MMSG_BUT")
        Assert.AreEqual("Evacuazione12", shown)
    End Sub

    <Test, Timeout(60000)>
    Public Sub MusicVolumeIsStoredForTheZoneAndKeptByItsEditor()
        Dim s As slu.tSLU = ProjMan.slu
        addZAC(2, s.slot, s.bus, False)
        ProjMan.update_slu_proj(s)
        Dim z As zac.tZAC = ProjMan.get_zac("1:1:2")
        z.music = True
        ProjMan.save_zac(z)
        open_main()
        Answer(Of musicCONF)(Sub(f)
                                 CType(Fld(f, "ZACLIST"), ListBox).SelectedIndex = 0
                                 CType(Fld(f, "MUSIC_NUM"), NumericUpDown).Value = -8
                                 Click(f, "OK_BUT")
                             End Sub)
        Click(main, "MUSIC_BUT")
        Assert.AreEqual(-8, ProjMan.get_zac("1:1:2").music_vol)

        ' the zone editor opened from the SLU panel's slot starts from that volume
        Answer(Of ZAC_CONFIG)(Sub(f) Click(Child(Of ZACCFG_CTL)(f), "OK_BUT"))
        Raise(pan("MainSLU").Controls.Find("SLOT_2", True)(0), "OnDoubleClick")
        Assert.AreEqual(-8, ProjMan.get_zac("1:1:2").music_vol)
    End Sub

    <Test, Timeout(60000)>
    Public Sub DraggedPanelMarksTheProjectAndItsPositionIsSaved()
        open_main()
        Click(main, "ADDECU_BUT")
        Click(main, "SAVE_BUT")
        Assert.IsFalse(saved)
        pan("ECU_2").Location = New Drawing.Point(240, 300)
        Assert.IsTrue(saved)
        Click(main, "SAVE_BUT")
        ProjMan.open_project(projectFILE)
        Assert.AreEqual(240, ProjMan.get_ecu(0).xPOS)

        ' Small icons: the panels are drawn again at half size, where they were moved to.
        Dim h As Integer = pan("ECU_2").Height
        Click(main, "ICONS_BUT")
        Assert.AreEqual(h \ 2, pan("ECU_2").Height, 1)
        Assert.AreEqual(240, pan("ECU_2").Left)
        Click(main, "ICONS_BUT")
        ' back at full size the ECU stacks under the SLU again
        Assert.AreEqual(pan("MainSLU").Bottom, pan("ECU_2").Top)
    End Sub

    <Test, Timeout(60000)>
    Public Sub TreeNodesShowTheirEditors()
        open_main()
        Dim tree As TreeView = Fld(main, "LIST_TREE")
        Dim obj As Panel = Fld(main, "OBJ_CFG")
        Answer(Of ZAC_CONFIG)(Sub(f) Click(Child(Of ZACCFG_CTL)(f), "OK_BUT"))
        slot_menu(pan("MainSLU"), 2, "slotZACA")

        tree.SelectedNode = tree.Nodes.Find("SLU", True)(0)
        Dim sc As SLUCFG_CTL = Child(Of SLUCFG_CTL)(obj)
        CType(Fld(sc, "SLU_NAME"), TextBox).Text = "Centrale"
        Click(sc, "OK_BUT")
        Assert.AreEqual("Centrale", ProjMan.slu.name)

        tree.SelectedNode = tree.Nodes.Find("SLU", True)(0).Nodes("Z2")
        Dim zc As ZACCFG_CTL = Child(Of ZACCFG_CTL)(obj)
        CType(Fld(zc, "ZAC_NAME"), TextBox).Text = "Scala"
        Click(zc, "OK_BUT")
        Assert.AreEqual("Scala", ProjMan.get_zac("1:1:2").name)
    End Sub

End Class
