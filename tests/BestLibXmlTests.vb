Imports System.Text
Imports System.Xml
Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Strutture

' XML round trips of BESTLIB objects: written with XmlTextWriter and read back from an XmlDocument,
' as the project file does.
<TestFixture>
Public Class BestLibXmlTests

    ' Writes the children of one element with save, returns the element read back.
    Private Function round_trip(ByVal root As String, ByVal save As Action(Of XmlTextWriter), ByRef xml As String) As XmlNode
        Dim sw As New StringWriter
        Dim writer As New XmlTextWriter(sw)
        writer.WriteStartDocument()
        writer.WriteStartElement(root)
        save(writer)
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()
        xml = sw.ToString
        Dim doc As New XmlDocument
        doc.LoadXml(xml)
        Return doc(root)
    End Function

    Private Function sound_pack(ByVal dest As String) As exec_pack.execPack
        Dim p As New exec_pack.execPack
        p.init_pack(PackType.SOUND_PACKET, False)
        p.name = "EVAC"
        p.destination = dest
        p.priority = 2
        p.ex_mode = "ONOFF"
        p.isALARM = True
        Dim snd As exec_pack.soundPak = p.payload
        snd.vol = 7
        snd.bass = -3
        snd.mid = 1
        snd.treb = 4
        snd.playmode = 3
        snd.seq(0).type = AudioType.msg_best_gong1
        snd.seq(1).type = AudioType.msg_BEST
        snd.seq(1).info = "EVAC_IT"
        snd.seq(1).len = 12
        snd.seq(2).type = AudioType.micman
        p.payload = snd
        Return p
    End Function

    Private Sub check_sound_pack(ByVal p As exec_pack.execPack, ByVal dest As String)
        Assert.AreEqual(PackType.SOUND_PACKET, p.type)
        Assert.AreEqual("EVAC", p.name)
        Assert.AreEqual(dest, p.destination)
        Assert.AreEqual(2, p.priority)
        Assert.AreEqual("ONOFF", p.ex_mode)
        Assert.IsTrue(p.isALARM)
        Dim snd As exec_pack.soundPak = p.payload
        Assert.AreEqual({7, -3, 1, 4, 3}, {snd.vol, snd.bass, snd.mid, snd.treb, snd.playmode})
        Assert.AreEqual({AudioType.msg_best_gong1, AudioType.msg_BEST, AudioType.micman}, snd.seq.Select(Function(a) a.type).ToArray)
        Assert.AreEqual("EVAC_IT", snd.seq(1).info)
        Assert.AreEqual(12, snd.seq(1).len)
    End Sub

    <Test>
    Public Sub ZacSlotCard_RoundTripsThroughTheSluSlots()
        Dim s As New slu.tSLU(DEFAULT_SLU_ADDRESS)
        Dim z As New zac.tZAC
        z.name = "Atrio"
        z.bus = "0:1:5"
        z.tipo_zac = "AB"
        z.amp_ctrl = True
        z.en_mml = True
        z.line2_ctrl = True
        z.auto_vol = 6
        z.music_vol = -12
        z.treb = 2
        z.mid = -1
        z.bass = 3
        z.vol = 9
        z.gpi_0.init_gpi(PackType.SOUND_PACKET)
        z.gpi_0.ENABLE = GPIEN.ENABLED
        z.gpi_0.MODE = GPIMODE.ON_OFF
        z.gpi_0.TRIGGER = GPITRIG.RISING_EDGE
        z.gpi_0.DURATION = 30
        z.gpi_0.exPack = sound_pack("0:1:5")
        z.gpi_1.init_gpi(PackType.SOUND_PACKET)
        z.msg_0.enable = True
        z.msg_0.msgfile = "GUASTO"
        z.settings.line_test_window = 3
        z.settings.line_fail_threshold = 5
        z.settings.line_v = -1
        s.slot.Add(5, z)

        Dim xml As String = Nothing
        Dim n = round_trip("SLU", Sub(w) s.save_xml(w), xml)
        Dim back As New slu.tSLU(DEFAULT_SLU_ADDRESS)
        back.load_xml(n)

        Assert.IsInstanceOf(Of zac.tZAC)(back.slot(5))
        Dim r As zac.tZAC = back.slot(5)
        Assert.AreEqual({"Atrio", "0:1:5", "AB"}, {r.name, r.bus, r.tipo_zac})
        Assert.AreEqual({True, True, True, False, False}, {r.amp_ctrl, r.en_mml, r.line2_ctrl, r.line_ctrl, r.music})
        Assert.AreEqual({6, -12, 2, -1, 3, 9}, {r.auto_vol, r.music_vol, r.treb, r.mid, r.bass, r.vol})
        Assert.AreEqual(GPIEN.ENABLED, r.gpi_0.ENABLE)
        Assert.AreEqual(GPIMODE.ON_OFF, r.gpi_0.MODE)
        Assert.AreEqual(GPITRIG.RISING_EDGE, r.gpi_0.TRIGGER)
        Assert.AreEqual(30, r.gpi_0.DURATION)
        check_sound_pack(r.gpi_0.exPack, "0:1:5")
        Assert.AreEqual(GPIEN.DISABLED, r.gpi_1.ENABLE)
        Assert.IsTrue(r.msg_0.enable)
        Assert.AreEqual("GUASTO", r.msg_0.msgfile)
        Assert.IsFalse(r.msg_1.enable)
        Assert.AreEqual({3, 5, -1}, {r.settings.line_test_window, r.settings.line_fail_threshold, r.settings.line_v})
        StringAssert.Contains("<BUS0_1_5><Type>ZAC</Type>", xml)

        ' the SAC in the slot to the right of the ZAC is the one handed back
        back.slot.Add(6, New sac.tSAC With {.name = "Musica"})
        Dim right As New sac.tSAC
        back.GetNextSAC(right, 5)
        Assert.AreEqual("Musica", right.name)
    End Sub

    <Test>
    Public Sub MiuSlotCard_RoundTripsThroughTheSluSlots()
        Dim s As New slu.tSLU(DEFAULT_SLU_ADDRESS)
        Dim m As New miu.tMIU
        m.name = "Ingressi"
        m.bus = "0:1:3"
        m.gpi_3.init_gpi(PackType.SOUND_PACKET)
        m.gpi_3.ENABLE = GPIEN.ENABLED
        m.gpi_3.exPack = sound_pack("G:1")
        m.out_2 = True
        m.out_4 = True
        m.used_out_mask = 8
        s.slot.Add(3, m)

        Dim xml As String = Nothing
        Dim back As New slu.tSLU(DEFAULT_SLU_ADDRESS)
        back.load_xml(round_trip("SLU", Sub(w) s.save_xml(w), xml))

        Dim r As miu.tMIU = back.slot(3)
        Assert.AreEqual({"Ingressi", "0:1:3"}, {r.name, r.bus})
        Assert.AreEqual(GPIEN.ENABLED, r.gpi_3.ENABLE)
        check_sound_pack(r.gpi_3.exPack, "G:1")
        Assert.AreEqual(GPIEN.DISABLED, r.gpi_1.ENABLE)
        Assert.AreEqual(&HA, r.out_mask)
        Assert.AreEqual(8, r.used_out_mask)
        StringAssert.Contains("<BUS0_1_3><Type>MIU</Type>", xml)
    End Sub

    <Test>
    Public Sub Keyboard_KeysKeepTheirExecPacksAndSoundSequences()
        Dim k As New kbd.tKBD(KbdType.KBD6)
        k.bus = "1"
        k.id = "12"
        k.name = "Portineria"
        Dim key As New kbd.tKey
        key.type = KeyType.MESSAGE_KEY
        key.exPACK = sound_pack("0:1:5")
        k.set_key(2, key)
        Dim key6 As New kbd.tKey
        key6.type = KeyType.ETH_KEY
        key6.exPACK = sound_pack("G:2")
        k.set_key(6, key6)

        Dim xml As String = Nothing
        Dim n = round_trip("Keyboards", Sub(w) k.save_xml(w), xml)
        Dim r As New kbd.tKBD(CType(n.FirstChild, XmlElement))

        Assert.AreEqual(k.uniqueID, r.uniqueID)
        Assert.AreEqual({"1", "12", "1.12", "Portineria"}, {r.bus, r.id, r.busid, r.name})
        Assert.AreEqual(KbdType.KBD6, r.type)
        Assert.AreEqual(7, r.number_of_keys)
        Assert.AreEqual(KeyType.NONE, r.keys(0).type)
        Assert.AreEqual(KeyType.MESSAGE_KEY, r.keys(2).type)
        check_sound_pack(r.keys(2).exPACK, "0:1:5")
        Assert.AreEqual(KeyType.ETH_KEY, r.keys(6).type)
        check_sound_pack(r.keys(6).exPACK, "G:2")
    End Sub

    <Test>
    Public Sub Gpiconf_RoundTripsWithTheLibraryNames()
        Dim g As New gpiconf
        g.init_gpi(PackType.SOUND_PACKET)
        g.ENABLE = GPIEN.ENABLE
        g.MODE = GPIMODE.Momentary
        g.TRIGGER = GPITRIG.Low
        g.DURATION = 15
        g.AUDIOLEN = 40
        g.exPack = sound_pack("0:1:2")

        Dim xml As String = Nothing
        Dim r As New gpiconf
        r.loadXML(round_trip("GPI0", Sub(w) g.reportXML(w), xml))

        Assert.AreEqual(GPIEN.ENABLED, r.ENABLE)
        Assert.AreEqual(GPIMODE.PTT, r.MODE)
        Assert.AreEqual(GPITRIG.FALLING_EDGE, r.TRIGGER)
        Assert.AreEqual({15, 40}, {r.DURATION, r.AUDIOLEN})
        check_sound_pack(r.exPack, "0:1:2")
        ' the file keeps the library's member names, whatever alias the caller wrote
        StringAssert.Contains("<GPIEN>ENABLED</GPIEN><GPIMODE>PTT</GPIMODE><GPITRIG>FALLING_EDGE</GPITRIG>", xml)
        StringAssert.Contains("<Type>SOUND_PACKET</Type>", xml)
    End Sub

End Class
