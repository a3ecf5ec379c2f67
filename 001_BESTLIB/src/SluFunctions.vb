' Models one hardware unit: its identity and position, audio settings for the keyboard bus and two
' aux inputs, GPI settings, a slot table of plug-in cards and a table of keyboards. load_xml fills
' an instance from an XmlNode with Info, parameter, Slots and Keyboards children, and save_xml
' writes the same element names back, so the two must change together. Card lookups read the slot
' table by integer position, and the neighbour helpers look one slot right or left. Keyboard edits
' follow a fetch, modify and store-back pattern that ends in set_kbd, and keyboards are found by
' unique id, by bus address string or by position index.
Imports System.Xml
Imports System.Text
Imports BEST_LIB.kbd.tKBD
Public Module slu

    ''' <summary>
    ''' A Structure, so copying a tSLU copies its fields, but slot and KBDS are Hashtable references
    ''' and stay shared between the copies. An instance made without New(_bus) has slot, KBDS and
    ''' the audio and GPI objects left at their defaults, so every method that touches them needs
    ''' the constructor to have run first.
    ''' </summary>
    Public Structure tSLU
        Public id As String
        Public name As String
        Public bus As String
        ''' <summary>
        ''' Keys are Integer slot numbers parsed in load_xml. A boxed Long with the same value is a
        ''' different Hashtable key, so lookups must pass Integer. Values are tZAC, tSAC, tMML or
        ''' tMIU objects.
        ''' </summary>
        Public slot As Hashtable
        Public Const musicbus As Integer = 3
        Public kbd As audioBUS
        Public aux As audioBUS
        Public hasBCK As Boolean
        Public hasSHR As Boolean
        Public gpi0, gpi1 As gpiconf

        Public mgpi1, mgpi2 As gpiconf
        Public mzonegpi1, mzonegpi2 As gpiconf
        Public mmsg_zone1, mmsg_zone2 As msg
        ''' <summary>
        ''' Keys are each keyboard's uniqueID as a Long. Every lookup, add and remove in this
        ''' structure passes a Long, because an Integer key with the same value would not match.
        ''' </summary>
        Public KBDS As Hashtable
        Public xPOS As Integer
        Public yPOS As Integer
        Public aux2 As audioBUS
        Public slu_loop_id As Integer
        Public terminal_mode As Integer
        Public c_ver As Integer
        Public low_power_test_period As Integer
        Public low_power_test_duration As Integer
        Public manual_msg As Integer
        Public manual_msg_time As Integer

        ''' <summary>
        ''' Returns True only when the slot at SlotINT + 1 exists in the range below 8 and holds
        ''' nothing. For example, SlotINT 3 checks slot 4: if it is absent the result is True, and
        ''' if it is present bIsMML is set and the result is False. For SlotINT 7 or more the result
        ''' is False and bIsMML is left untouched.
        ''' </summary>
        Public Function RightSlotIsEmpty(ByVal SlotINT As Integer, ByRef bIsMML As Boolean) As Boolean
            Dim theRightSlot As Integer = SlotINT + 1
            If theRightSlot >= 8 Then Return False
            If (Not (slot.ContainsKey(theRightSlot))) Then
                Return True
            Else
                If (TypeOf (slot(theRightSlot)) Is mml.tMML) Then bIsMML = True Else bIsMML = False
            End If
            Return False
        End Function
        Public Sub GetNextSAC(ByRef Sac As sac.tSAC, ByVal SlotINT As Integer)
            Dim AMML As Boolean
            ' Sac is left unchanged when SlotINT is 7 or the card to its right is not a SAC.
            If RightSlotIsEmpty(SlotINT, AMML) Then
                ' An empty neighbour is reported by blanking the caller's name rather than
                ' replacing the object, so callers test Sac.name = "".
                Sac.name = ""
            Else
                If TypeOf slot(SlotINT + 1) Is sac.tSAC Then Sac = CType(slot(SlotINT + 1), sac.tSAC)
            End If
        End Sub
        Public Sub GetNextMML(ByRef Mml As mml.tMML, ByVal SlotINT As Integer)
            Dim AMML As Boolean
            ' The bIsMML flag from RightSlotIsEmpty replaces a second type test. Mml is left
            ' unchanged at the last slot or when the neighbour holds another card type.
            If RightSlotIsEmpty(SlotINT, AMML) Then
                Mml.name = ""
            Else
                If AMML Then Mml = CType(slot(SlotINT + 1), mml.tMML)
            End If
        End Sub
        ''' <summary>
        ''' Has no empty or type check. The caller must already know that slot SlotINT + 1 holds a
        ''' tZAC, for instance from RightSlotIsEmpty, or the CType conversion fails.
        ''' </summary>
        Public Sub GetNextZAC(ByRef Zac As zac.tZAC, ByVal SlotINT As Integer)
            Zac = CType(slot(SlotINT + 1), zac.tZAC)
        End Sub
        Public Sub GetPrevZAC(ByRef zac As zac.tZAC, ByVal SlotINT As Integer)
            Dim prevslot As Integer = SlotINT - 1
            ' A missing key yields Nothing from the Hashtable, and TypeOf Nothing is False. So
            ' slot 0, which looks up key -1, or an empty left slot leaves zac unchanged.
            If TypeOf (slot(prevslot)) Is zac.tZAC Then
                zac = CType(slot(prevslot), zac.tZAC)
            End If
        End Sub
        ''' <summary>
        ''' Builds the text line by line: the ZAC count, then a choice of message 192 or 193 for
        ''' each of the two flags, then each GPI's own description or a numbered fallback line. The
        ''' GPI numbering is 1-based while the fields are gpi0 and gpi1.
        ''' </summary>
        Public Function get_description() As String
            Dim sb As New StringBuilder
            sb.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(233), slot.Values.OfType(Of zac.tZAC).Count))
            If hasBCK Then sb.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(232), Funzioni.GetMess(192))) Else sb.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(232), Funzioni.GetMess(193)))
            If hasSHR Then sb.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(400), Funzioni.GetMess(192))) Else sb.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(400), Funzioni.GetMess(193)))
            If gpi0.ENABLE = BEST_H.GPIEN.ENABLED Then sb.AppendLine(gpi0.get_description(1)) Else sb.AppendLine(String.Format("{0} 1: {1}", Funzioni.GetMess(153), Funzioni.GetMess(193)))
            If gpi1.ENABLE = BEST_H.GPIEN.ENABLED Then sb.AppendLine(gpi1.get_description(2)) Else sb.AppendLine(String.Format("{0} 2: {1}", Funzioni.GetMess(153), Funzioni.GetMess(193)))
            ' Turns every line break added by AppendLine into <BR>, so the result is a single
            ' string meant for HTML display.
            sb.Replace(vbCrLf, "<BR>")
            Return sb.ToString
        End Function
        ''' <summary>
        ''' The keyboard must already be in KBDS. It is read out, changed through set_key and then
        ''' stored back through set_kbd under the same uid.
        ''' </summary>
        Public Sub edit_key(ByVal _kbdUID As Long, ByVal keyID As Integer, ByVal key As kbd.tKey)
            Dim t_kbd As kbd.tKBD = KBDS(_kbdUID)
            t_kbd.set_key(keyID, key)
            set_kbd(_kbdUID, t_kbd)
        End Sub
        ''' <summary>
        ''' Searches linearly and returns the first keyboard whose busid equals addr, or Nothing.
        ''' There is no declared return type, so it returns Object.
        ''' </summary>
        Public Function get_kbd_by_addr(ByVal addr As String)
            Dim akbd As kbd.tKBD
            For Each akbd In KBDS.Values
                If akbd.busid = addr Then Return akbd
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' Returns the Hashtable's live Values view, which reflects later changes to KBDS. KBDS
        ''' must not be changed while this collection is being enumerated.
        ''' </summary>
        Public Function get_kbds() As ICollection
            Return KBDS.Values
        End Function

        ''' <summary>
        ''' Each of these filters the slot values by runtime type into a new list, in the
        ''' Hashtable's unspecified enumeration order.
        ''' </summary>
        Public Function get_sacs() As List(Of sac.tSAC)
            Return slot.Values.OfType(Of sac.tSAC).ToList
        End Function

        Public Function get_mmls() As List(Of mml.tMML)
            Return slot.Values.OfType(Of mml.tMML).ToList
        End Function
        Public Function get_mius() As List(Of miu.tMIU)
            Return slot.Values.OfType(Of miu.tMIU).ToList
        End Function
        Public Function get_zacs() As List(Of zac.tZAC)
            Return slot.Values.OfType(Of zac.tZAC).ToList
        End Function
        ''' <summary>
        ''' The precondition is that slot slotINT holds a tZAC. Any other card type makes DirectCast
        ''' throw.
        ''' </summary>
        Public Function get_zac(ByVal slotINT As Integer) As zac.tZAC
            Return DirectCast(slot(slotINT), zac.tZAC)
        End Function

        ''' <summary>
        ''' Starts from the candidate ids 1 to 120 plus 122 and removes every id already used by
        ''' another keyboard on the same bus. The keyboard being edited keeps its own id in the
        ''' list. For example, if bus 0 has keyboards 5 and 7, a call with id 7 returns a list
        ''' without 5 but with 7. With the default id of 0, every used id is removed.
        ''' </summary>
        Public Function get_valid_kbd_id(ByVal bus As Integer, Optional ByVal id As Integer = 0) As List(Of Integer)
            Dim list As New List(Of Integer)
            For i As Integer = 1 To 120
                list.Add(i)
            Next
            list.Add(122)
            For Each akbd As kbd.tKBD In KBDS.Values
                If CInt(akbd.bus) = bus Then
                    If CInt(akbd.id) <> id Then
                        list.Remove(CInt(akbd.id))
                    End If
                End If
            Next
            Return list
        End Function

        Public Function seek_kbd_by_id(ByVal uid As Long) As kbd.tKBD
            If KBDS.ContainsKey(uid) Then
                Return CType(KBDS(uid), kbd.tKBD)
            Else
                Return Nothing
            End If
        End Function
        Public Sub delete_kbd(ByVal uid As Long)
            ' Hashtable.Remove does nothing when uid is absent.
            KBDS.Remove(uid)

        End Sub
        Public Sub add_kbd(ByVal uid As Long, ByVal _kbd As kbd.tKBD)
            ' Hashtable.Add throws on an existing key, so a duplicate uniqueID stops load_xml. Use
            ' set_kbd to replace a keyboard.
            KBDS.Add(uid, _kbd)
        End Sub
        ''' <summary>
        ''' Splits a flat index into a "high.low" address by dividing by 128. For example, 130 gives
        ''' "1.2" and 255 gives "1.127".
        ''' </summary>
        Public Function kbd_bid_to_busid(ByVal bid As Integer) As String
            If bid = 122 Then
                Return String.Format("{0}.{1}", 0, 122)
            Else
                Return String.Format("{0}.{1}", bid \ 128, bid Mod 128)
            End If
        End Function
        ''' <summary>
        ''' _kbdpos must hold at least 243 entries, indexed 0 to 242. Each index maps to a distinct
        ''' address string (index 200 becomes "1.72"), so the unspecified order of the Hashtable is
        ''' harmless. Addresses with no keyboard resolve to uid 0 and are skipped.
        ''' </summary>
        Public Sub set_kbd_positions(ByVal _kbdpos As List(Of Integer()))
            Dim kbd_pos As New Hashtable
            For i As Integer = 0 To 242
                kbd_pos.Add(kbd_bid_to_busid(i), _kbdpos(i))
            Next
            Dim bid As String
            Dim uniqueID As Long
            Dim akbd As kbd.tKBD
            For Each bid In kbd_pos.Keys
                uniqueID = kbd_busid_to_uid(bid)
                If uniqueID <> 0 Then
                    akbd = DirectCast(KBDS(uniqueID), kbd.tKBD)
                    akbd.set_position(kbd_pos(bid))
                    set_kbd(akbd.uniqueID, akbd)
                End If
            Next
        End Sub
        ''' <summary>
        ''' uid must exist in KBDS. The changed keyboard is stored back under its own uniqueID.
        ''' </summary>
        Public Sub set_kbd_position(ByVal uid As Long, ByVal pos As Integer())
            Dim akbd As kbd.tKBD = DirectCast(KBDS(uid), kbd.tKBD)
            akbd.set_position(pos)
            set_kbd(akbd.uniqueID, akbd)

        End Sub
        ''' <summary>
        ''' Works as an upsert. Remove ignores a missing key, so this both replaces an existing
        ''' keyboard and adds a new one.
        ''' </summary>
        Public Sub set_kbd(ByVal uid As Long, ByVal _kbd As kbd.tKBD)
            KBDS.Remove(uid)
            KBDS.Add(uid, _kbd)
        End Sub
        Public Sub New(ByVal _bus As String)
            id = ""
            slu_loop_id = 0
            name = "Main EV6Z"
            bus = _bus
            slot = New Hashtable()
            kbd = New audioBUS
            aux = New audioBUS
            gpi0 = New gpiconf
            gpi1 = New gpiconf
            ' Both GPIs start with the same initial settings. aux2 and the MGPI and message fields
            ' are not set up here.
            gpi0.init_gpi(BEST_H.PackType.SOUND_PACKET, False, BEST_H.GPISOURCE.UNDEF)
            gpi1.init_gpi(BEST_H.PackType.SOUND_PACKET, False, BEST_H.GPISOURCE.UNDEF)
            KBDS = New Hashtable()
        End Sub
        ''' <summary>
        ''' slupos must have at least two elements, x first and then y.
        ''' </summary>
        Public Sub set_position(ByVal slupos As Integer())
            xPOS = slupos(0)
            yPOS = slupos(1)
        End Sub
        ''' <summary>
        ''' Reads into the existing tables without clearing them, so it must run on a freshly
        ''' constructed instance. Loading twice would make Hashtable.Add throw on repeated slot or
        ''' keyboard keys. The elements read without a presence check are required, and a missing
        ''' one yields Nothing and then an exception.
        ''' </summary>
        Public Sub load_xml(ByVal myOpSlu As XmlNode)
            id = myOpSlu("Info")("HwID").InnerText
            name = myOpSlu("Info")("Name").InnerText
            ' Numeric fields are converted implicitly from text, so non-numeric content throws
            ' during the load.
            xPOS = myOpSlu("Info")("X_POS").InnerText
            yPOS = myOpSlu("Info")("Y_POS").InnerText
            hasBCK = myOpSlu("Info")("HasBCK").InnerText = "True"
            ' HasSHR, TermMODE and CountryVER keep their previous values when absent. HasSHR goes
            ' through VB's String-to-Boolean conversion rather than the exact "True" comparison
            ' used for HasBCK.
            If Not myOpSlu("Info").SelectSingleNode("HasSHR") Is Nothing Then
                hasSHR = myOpSlu("Info")("HasSHR").InnerText
            End If
            If Not myOpSlu("Info").SelectSingleNode("TermMODE") Is Nothing Then
                terminal_mode = myOpSlu("Info")("TermMODE").InnerText
            End If
            If Not myOpSlu("Info").SelectSingleNode("CountryVER") Is Nothing Then
                c_ver = myOpSlu("Info")("CountryVER").InnerText
            End If

            If Not myOpSlu("Info").SelectSingleNode("low_power_test_period") Is Nothing Then
                low_power_test_period = myOpSlu("Info")("low_power_test_period").InnerText
                ' A missing value, or one of zero or below, falls back to 93; for example, "0"
                ' becomes 93. The duration below falls back to 7 by the same rule.
                If low_power_test_period <= 0 Then
                    low_power_test_period = 93
                End If
            Else
                low_power_test_period = 93
            End If

            If Not myOpSlu("Info").SelectSingleNode("low_power_test_duration") Is Nothing Then
                low_power_test_duration = myOpSlu("Info")("low_power_test_duration").InnerText
                If low_power_test_duration <= 0 Then
                    low_power_test_duration = 7
                End If
            Else
                low_power_test_duration = 7
            End If

            ' Unlike TermMODE, these two optional fields reset to 0 when absent instead of keeping
            ' an old value.
            If Not myOpSlu("Info").SelectSingleNode("manual_msg_time") Is Nothing Then
                manual_msg_time = myOpSlu("Info")("manual_msg_time").InnerText
            Else
                manual_msg_time = 0
            End If

            If Not myOpSlu("Info").SelectSingleNode("SLU_LOOP_ID") Is Nothing Then
                slu_loop_id = myOpSlu("Info").SelectSingleNode("SLU_LOOP_ID").InnerText
            Else
                slu_loop_id = 0
            End If

            kbd.en = myOpSlu("Keyboards_Parameter")("Enabled").InnerText = "True"
            kbd.vol = myOpSlu("Keyboards_Parameter")("Volume").InnerText
            kbd.mid = myOpSlu("Keyboards_Parameter")("Mid").InnerText
            kbd.treb = myOpSlu("Keyboards_Parameter")("Treble").InnerText
            kbd.bass = myOpSlu("Keyboards_Parameter")("Bass").InnerText

            aux.en = myOpSlu("AUX_Parameter")("Enabled").InnerText = "True"
            aux.vol = myOpSlu("AUX_Parameter")("Volume").InnerText
            aux.bass = myOpSlu("AUX_Parameter")("Bass").InnerText
            aux.mid = myOpSlu("AUX_Parameter")("Mid").InnerText
            aux.treb = myOpSlu("AUX_Parameter")("Treble").InnerText

            aux2.en = myOpSlu("AUX2_Parameter")("Enabled").InnerText = "True"
            aux2.vol = myOpSlu("AUX2_Parameter")("Volume").InnerText
            aux2.bass = myOpSlu("AUX2_Parameter")("Bass").InnerText
            aux2.mid = myOpSlu("AUX2_Parameter")("Mid").InnerText
            aux2.treb = myOpSlu("AUX2_Parameter")("Treble").InnerText

            gpi0.loadXML(myOpSlu("GPI_Parameter")("GPI0"))
            gpi1.loadXML(myOpSlu("GPI_Parameter")("GPI1"))
            ' Files without MGPI_Parameter leave the MGPI and message fields as they are. save_xml
            ' always writes this element, so a saved file takes this branch when it is loaded
            ' again.
            If Not myOpSlu("MGPI_Parameter") Is Nothing Then
                mgpi1.loadXML(myOpSlu("MGPI_Parameter")("MGPI1"))
                mgpi2.loadXML(myOpSlu("MGPI_Parameter")("MGPI2"))
                mzonegpi1.loadXML(myOpSlu("MGPI_Parameter")("MZONEGPI1"))
                mzonegpi2.loadXML(myOpSlu("MGPI_Parameter")("MZONEGPI2"))
                mmsg_zone1.loadXML(myOpSlu("MGPI_Parameter")("MMSG_ZONE1"))
                mmsg_zone2.loadXML(myOpSlu("MGPI_Parameter")("MMSG_ZONE2"))
            End If
            For i As Integer = 0 To myOpSlu("Slots").ChildNodes.Count - 1
                Dim aSlot As XmlNode = myOpSlu("Slots").ChildNodes(i)
                ' The slot number is taken from the element name. Underscores become colons, the
                ' first three characters are dropped and the third colon-separated field is used.
                ' For example, "ADR0_1_4" becomes "0:1:4", which gives slot 4.
                Dim addrS As String = aSlot.Name.Replace("_", ":").Substring(3)
                Dim SType As String = aSlot("Type").InnerText
                ' Slots whose Type is none of the four known values are skipped silently. A
                ' repeated slot number throws from Hashtable.Add.
                If SType = "ZAC" Then
                    Dim aZAC As New zac.tZAC
                    aZAC.load_xml(aSlot)
                    slot.Add(CInt(addrS.Split(":"c)(2)), aZAC)
                ElseIf SType = "SAC" Then
                    Dim aSAC As New sac.tSAC
                    aSAC.load_xml(aSlot)
                    slot.Add(CInt(addrS.Split(":"c)(2)), aSAC)
                ElseIf SType = "MML" Then
                    Dim AMML As New mml.tMML
                    AMML.load_xml(aSlot)
                    slot.Add(CInt(addrS.Split(":"c)(2)), AMML)
                ElseIf SType = "MIU" Then
                    Dim AMIU As New miu.tMIU
                    AMIU.load_xml(aSlot)
                    slot.Add(CInt(addrS.Split(":"c)(2)), AMIU)
                End If
            Next

            'load kbds
            For i As Integer = 0 To myOpSlu("Keyboards").ChildNodes.Count - 1
                Dim aKBD As XmlNode = myOpSlu("Keyboards").ChildNodes(i)
                Dim aKeyboard As New kbd.tKBD(aKBD)
                ' Each keyboard is keyed by the uniqueID that its own constructor read from the
                ' node.
                add_kbd(aKeyboard.uniqueID, aKeyboard)
            Next

        End Sub
        ''' <summary>
        ''' Writes only the child elements, so the caller must open and close the enclosing element
        ''' around this call. load_xml finds children by name, so the order of the sections written
        ''' here does not affect reloading.
        ''' </summary>
        Public Sub save_xml(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("Info")
            writer.WriteStartElement("Name")
            writer.WriteString(name)
            writer.WriteEndElement()
            writer.WriteStartElement("HwID")
            writer.WriteString(id)
            writer.WriteEndElement()
            writer.WriteStartElement("X_POS")
            writer.WriteString(xPOS.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Y_POS")
            writer.WriteString(yPOS.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("HasBCK")
            writer.WriteString(hasBCK.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("HasSHR")
            writer.WriteString(hasSHR.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("SLU_LOOP_ID")
            ' slu_loop_id is an Integer passed to WriteString through implicit conversion to text.
            writer.WriteString(slu_loop_id)
            writer.WriteEndElement()
            writer.WriteStartElement("TermMODE")
            writer.WriteString(terminal_mode.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("CountryVER")
            writer.WriteString(c_ver.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("low_power_test_period")
            writer.WriteString(low_power_test_period.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("low_power_test_duration")
            writer.WriteString(low_power_test_duration.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("manual_msg_time")
            writer.WriteString(manual_msg_time.ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("Keyboards_Parameter")
            writer.WriteStartElement("Volume")
            writer.WriteString(kbd.vol.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Bass")
            writer.WriteString(kbd.bass.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Mid")
            writer.WriteString(kbd.mid.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Treble")
            writer.WriteString(kbd.treb.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Enabled")
            writer.WriteString(kbd.en.ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("GPI_Parameter")
            writer.WriteStartElement("GPI0")
            gpi0.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI1")
            gpi1.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteEndElement()

            ' Always written, even if the MGPI fields were never loaded, so the saved file holds
            ' whatever those fields currently contain.
            writer.WriteStartElement("MGPI_Parameter")
            writer.WriteStartElement("MGPI1")
            mgpi1.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MGPI2")
            mgpi2.reportXML(writer)
            writer.WriteEndElement()

            writer.WriteStartElement("MZONEGPI1")
            mzonegpi1.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MZONEGPI2")
            mzonegpi2.reportXML(writer)
            writer.WriteEndElement()

            writer.WriteStartElement("MMSG_ZONE1")
            mmsg_zone1.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MMSG_ZONE2")
            mmsg_zone2.reportXML(writer)
            writer.WriteEndElement()

            writer.WriteEndElement()

            writer.WriteStartElement("AUX_Parameter")
            writer.WriteStartElement("Volume")
            writer.WriteString(aux.vol.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Bass")
            writer.WriteString(aux.bass.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Mid")
            writer.WriteString(aux.mid.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Treble")
            writer.WriteString(aux.treb.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Enabled")
            writer.WriteString(aux.en.ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("AUX2_Parameter")
            writer.WriteStartElement("Volume")
            writer.WriteString(aux2.vol.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Bass")
            writer.WriteString(aux2.bass.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Mid")
            writer.WriteString(aux2.mid.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Treble")
            writer.WriteString(aux2.treb.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Enabled")
            writer.WriteString(aux2.en.ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("Slots")
            ' Each card writes its own slot element, including the name from which load_xml later
            ' parses the slot number. Cards are written in the Hashtable's enumeration order.
            For Each aSlot As Object In slot.Values
                If TypeOf (aSlot) Is zac.tZAC Then
                    Dim aZAC As zac.tZAC = aSlot
                    aZAC.save_xml(writer)
                ElseIf TypeOf (aSlot) Is sac.tSAC Then
                    Dim aSAC As sac.tSAC = aSlot
                    aSAC.save_xml(writer)
                ElseIf TypeOf (aSlot) Is mml.tMML Then
                    Dim AMML As mml.tMML = aSlot
                    AMML.save_xml(writer)
                ElseIf TypeOf (aSlot) Is miu.tMIU Then
                    Dim AMIU As miu.tMIU = aSlot
                    AMIU.save_xml(writer)
                End If
            Next
            writer.WriteEndElement()
            writer.WriteStartElement("Keyboards")
            For Each aKBD As kbd.tKBD In KBDS.Values
                aKBD.save_xml(writer)
            Next
            writer.WriteEndElement()

        End Sub
        ''' <summary>
        ''' Returns the uid of the first keyboard whose busid matches, or 0 when none does. Because
        ''' 0 means not found, a keyboard whose uniqueID is 0 can never be returned, and
        ''' set_kbd_positions then skips it.
        ''' </summary>
        Public Function kbd_busid_to_uid(ByVal bus_id As String) As Long
            Dim uniqueID As Long = 0
            For Each akbd As kbd.tKBD In KBDS.Values
                If akbd.busid = bus_id Then uniqueID = akbd.uniqueID
                If uniqueID <> 0 Then Exit For
            Next
            Return uniqueID
        End Function
    End Structure

End Module
