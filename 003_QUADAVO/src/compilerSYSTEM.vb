' Compiles system-level data: the SLU header buffer stored in tableSLU, the SLU input events, the
' DAB destination table in tableDAB, and the copying of manual zone-message settings into project
' ZACs. _compile_manual_msg, reached through analyzeMANUALMSG, edits the ZAC slots of the SLU and
' of each ECU in the project through ProjMan, so its changes reach only steps that read ProjMan
' afterwards. analyzeSLU packs a 204-byte buffer in fixed sections, each opened by a two-byte
' index and a marker byte. It relies on small conv* helpers for the single fields.
Option Explicit On
Imports BEST_LIB.zac
Imports BEST_LIB.slu
Imports BEST_LIB.Strutture
Imports BEST_LIB.events
Imports BEST_LIB.exec_pack
Imports BEST_LIB
Module compilerSYSTEM
	''' <summary>
	''' Applies the manual zone input settings to every ZAC slot of the SLU, then to every ZAC slot
	''' of every ECU. It stores each changed table back through update_slu_proj and update_ecu_proj.
	''' </summary>
	Public Sub _compile_manual_msg(ByVal _mmEV6ZGPI0 As BEST_LIB.Strutture.gpiconf, _
	ByVal _mmEV6ZGPI1 As BEST_LIB.Strutture.gpiconf, ByVal _mmMZABGPI0 As BEST_LIB.Strutture.gpiconf, _
	ByVal _mmMZABGPI1 As BEST_LIB.Strutture.gpiconf, ByVal _zone0_filemsg As BEST_LIB.Strutture.msg, _
	ByVal _zone1_filemsg As BEST_LIB.Strutture.msg)
		Dim Local_Slu As BEST_LIB.slu.tSLU = BEST_LIB.Funzioni.ProjMan.slu()
		Dim Local_Temp_Slu As New BEST_LIB.slu.tSLU
		Dim Local_Ecu As New BEST_LIB.ecu.tECU()
		Dim m_ev6zgpi0 As Boolean = _mmEV6ZGPI0.ENABLE = BEST_LIB.BEST_H.GPIEN.ENABLE
		Dim m_ev6zgpi1 As Boolean = _mmEV6ZGPI1.ENABLE = BEST_LIB.BEST_H.GPIEN.ENABLE
		Dim m_mzabgpi0 As Boolean = _mmMZABGPI0.ENABLE = BEST_LIB.BEST_H.GPIEN.ENABLE
		Dim m_mzabgpi1 As Boolean = _mmMZABGPI1.ENABLE = BEST_LIB.BEST_H.GPIEN.ENABLE
		Dim local_zac As New BEST_LIB.zac.tZAC()
		' Edits go to a cloned table, so the table being enumerated is never modified during the
		' For Each.
		Local_Temp_Slu.slot = CType(Local_Slu.slot.Clone, Hashtable)
		For Each tt As BEST_LIB.zac.tZAC In (From mllp As BEST_LIB.zac.tZAC In BEST_LIB.Funzioni.ProjMan.slu.slot.Values.OfType(Of BEST_LIB.zac.tZAC)() Select mllp)
			Dim rr As String = tt.bus
			' The slot key is the third colon-separated field of the bus string as an integer: a
			' bus of "a:b:7" gives key 7.
			Dim rrz As Integer = CInt(rr.Split(":"c)(2))

			local_zac = New BEST_LIB.zac.tZAC()
			local_zac = CType(tt, BEST_LIB.zac.tZAC)

			' An enabled zone input copies the whole input config and message into the ZAC; a
			' disabled one only clears the enable flags and leaves the other fields as they were.
			If m_mzabgpi0 = True Then
				Local_Slu.mzonegpi1.ENABLE = BEST_LIB.BEST_H.GPIEN.ENABLE
				local_zac.mgpi_0 = _mmMZABGPI0
				local_zac.mmsg_0 = _zone0_filemsg
				local_zac.msg_0 = _zone0_filemsg
			Else
				Local_Slu.mzonegpi1.ENABLE = BEST_LIB.BEST_H.GPIEN.DISABLE
				local_zac.mgpi_0.ENABLE = BEST_LIB.BEST_H.GPIEN.DISABLE
				local_zac.mmsg_0.enable = False
			End If
			If m_mzabgpi1 = True Then
				Local_Slu.mzonegpi2.ENABLE = BEST_LIB.BEST_H.GPIEN.ENABLE
				local_zac.mgpi_1 = _mmMZABGPI1
				local_zac.mmsg_1 = _zone1_filemsg
				local_zac.msg_1 = _zone1_filemsg
			Else
				Local_Slu.mzonegpi2.ENABLE = BEST_LIB.BEST_H.GPIEN.DISABLE
				local_zac.mgpi_1.ENABLE = BEST_LIB.BEST_H.GPIEN.DISABLE
				local_zac.mmsg_1.enable = False
			End If
			' Remove then Add replaces the entry. Add alone would throw on an existing key, and
			' Remove on a missing key does nothing.
			Local_Temp_Slu.slot.Remove(rrz)
			Local_Temp_Slu.slot.Add(rrz, local_zac)
		Next
		' The cloned and edited table replaces the SLU's slot table only after the loop has
		' finished.
		Local_Slu.slot = CType(Local_Temp_Slu.slot.Clone, Hashtable)
		BEST_LIB.Funzioni.ProjMan.update_slu_proj(Local_Slu)
		Dim v As Integer
		' Same rewrite for each ECU, with a fresh clone of that ECU's slots per iteration.
		For v = 0 To BEST_LIB.Funzioni.ProjMan.ecu_count - 1
			Dim rte As BEST_LIB.ecu.tECU = BEST_LIB.Funzioni.ProjMan.get_ecu(v)
			Local_Ecu.slot = CType(rte.slot.Clone, Hashtable)
			For Each tt As BEST_LIB.zac.tZAC In (From mllp As BEST_LIB.zac.tZAC In rte.slot.Values.OfType(Of BEST_LIB.zac.tZAC)() Select mllp)
				Dim rr As String = tt.bus
				Dim rrz As Integer = CInt(rr.Split(":"c)(2))

				local_zac = New BEST_LIB.zac.tZAC()
				local_zac = CType(tt, BEST_LIB.zac.tZAC)

				If m_mzabgpi0 = True Then
					Local_Slu.mzonegpi1.ENABLE = BEST_LIB.BEST_H.GPIEN.ENABLE
					local_zac.mgpi_0 = _mmMZABGPI0
					local_zac.mmsg_0 = _zone0_filemsg
					local_zac.msg_0 = _zone0_filemsg
				Else
					Local_Slu.mzonegpi1.ENABLE = BEST_LIB.BEST_H.GPIEN.DISABLE
					local_zac.mgpi_0.ENABLE = BEST_LIB.BEST_H.GPIEN.DISABLE
					local_zac.mmsg_0.enable = False
				End If
				If m_mzabgpi1 = True Then
					Local_Slu.mzonegpi2.ENABLE = BEST_LIB.BEST_H.GPIEN.ENABLE
					local_zac.mgpi_1 = _mmMZABGPI1
					local_zac.mmsg_1 = _zone1_filemsg
					local_zac.msg_1 = _zone1_filemsg
				Else
					Local_Slu.mzonegpi2.ENABLE = BEST_LIB.BEST_H.GPIEN.DISABLE
					local_zac.mgpi_1.ENABLE = BEST_LIB.BEST_H.GPIEN.DISABLE
					local_zac.mmsg_1.enable = False
				End If

				Local_Ecu.slot.Remove(rrz)
				Local_Ecu.slot.Add(rrz, local_zac)

			Next

			rte.slot = CType(Local_Ecu.slot.Clone, Hashtable)
			BEST_LIB.Funzioni.ProjMan.update_ecu_proj(rte)
		Next

	End Sub
	''' <summary>
	''' Maps the SLU's two manual inputs, its two zone inputs and the two zone messages to the
	''' parameters of _compile_manual_msg, in that order.
	''' </summary>
	Sub analyzeMANUALMSG(ByVal slu As BEST_LIB.slu.tSLU, ByVal bIMP As Byte)
		_compile_manual_msg(slu.mgpi1, slu.mgpi2, slu.mzonegpi1, slu.mzonegpi2, slu.mmsg_zone1, slu.mmsg_zone2)
	End Sub
	''' <summary>
	''' First emits events for the enabled SLU inputs, then builds the 204-byte SLU record and
	''' stores it in tableSLU.
	''' </summary>
	Sub analyzeSLU(ByVal slu As BEST_LIB.slu.tSLU, ByVal bIMP As Byte)

		Dim arrslu(203) As Byte
		Dim numzac() As Byte			'DEFINITA IN UNPACKER_SLU
		Dim crcf() As Byte				'CALCOLATO IN COMPILATORE
		Dim crcb() As Byte				'CALCOLATO IN COMPILATORE
		Dim gpic As Byte				'DEFINITA IN UNPACKER_SLU
		Dim packSpare As Byte			'DEFINITA IN UNPACKER_SLU
		Dim necu As Byte				'CALCOLATO IN FASE DI COMPILAZIONE(COMPILERSYSTEM)
		Dim ecudata() As Byte			'CALCOLATO IN FASE DI COMPILAZIONE (gestione ECU SECTION)
		'EQ SECTION
		Dim slu_sono() As Byte			'DEFINITO NELL'UNPACKER_SLU
		Dim exp() As Byte				'INDEFINITO
		Dim keypad() As Byte			'DEFINITO NELL'UNPACKER_SLU
		Dim stpt() As Byte				'INDEFINITO
		'AUTH SECTION
		Dim authsys() As Byte			'DEFINITO NELL'UNPACKER_SLU
		'SYSG SECTION
		Dim term As Byte				'DEFINITO NELL'UNPACKER_SLU
		'RFU
		Dim rfu(15) As Byte				'CONST

		'PAYLOAD PE ED8Z
		Dim ppyload() As Byte = {0, 0}
		' The loop id bytes come from BitConverter and are reversed before packing.
		Dim pp() As Byte = BitConverter.GetBytes(slu.slu_loop_id)
		Array.Reverse(pp)	'SerialID e' il contrario (FF02 diventa 02FF)

		Dim bb As Byte = convZAC_SLU_BUSID(slu.bus & ":0")     'Ok
		If slu.gpi0.ENABLE Then
			' An enabled input must carry a soundPak payload with at least one sequence entry,
			' otherwise the cast or index throws. Only when the first entry's type is below 7 is
			' an event emitted.
			Dim _gpi_is_sound As BEST_LIB.BEST_H.AudioType = CType(slu.gpi0.exPack.payload, BEST_LIB.exec_pack.soundPak).seq(0).type
			If _gpi_is_sound < 7 Then
				Dim exparg() As Byte = compilePE(slu.gpi0.exPack)
				Dim evID As Byte = &H0
				Dim intb() As Byte = setEP_ID(exparg)
				Dim evidDT As Byte = 2
				Dim payloadDT() As Byte = setDT_ID(compileADDR(slu.gpi0.exPack.destination))
				Dim evCode As Byte = setOPT_EV(slu.gpi0.exPack)

				compileEVENT(bIMP, evidDT, bb, evID, evCode, intb, payloadDT, ppyload)
			End If
		End If
		If slu.gpi1.ENABLE Then
			Dim _gpi_is_sound As BEST_LIB.BEST_H.AudioType = CType(slu.gpi1.exPack.payload, BEST_LIB.exec_pack.soundPak).seq(0).type
			If _gpi_is_sound < 7 Then
				Dim exparg() As Byte = compilePE(slu.gpi1.exPack)
				Dim evID As Byte = &H1
				Dim intb() As Byte = setEP_ID(exparg)
				Dim evidDT As Byte = 2
				Dim payloadDT() As Byte = setDT_ID(compileADDR(slu.gpi1.exPack.destination))
				Dim evCode As Byte = setOPT_EV(slu.gpi1.exPack)

				compileEVENT(bIMP, evidDT, bb, evID, evCode, intb, payloadDT, ppyload)
			End If
		End If
		' The manual inputs use event type 8 with ids 2 and 3, so they stay apart from the plain
		' inputs (type 2, ids 0 and 1) on the same bus byte.
		If slu.mgpi1.ENABLE Then
			'GPI_0 IN CICLO
			Dim exparg() As Byte = compilePE(slu.mgpi1.exPack)
			Dim evID As Byte = &H2
			Dim intb() As Byte = setEP_ID(exparg)
			Dim evidDT As Byte = 8
			Dim payloadDT() As Byte = setDT_ID(compileADDR(slu.mgpi1.exPack.destination))
			Dim evCode As Byte = setOPT_EV(slu.mgpi1.exPack)

			compileEVENT(bIMP, evidDT, bb, evID, evCode, intb, payloadDT, ppyload)
		End If
		If slu.mgpi2.ENABLE Then
			Dim exparg() As Byte = compilePE(slu.mgpi2.exPack)
			Dim evID As Byte = &H3
			Dim intb() As Byte = setEP_ID(exparg)
			Dim evidDT As Byte = 8
			Dim payloadDT() As Byte = setDT_ID(compileADDR(slu.mgpi2.exPack.destination))
			Dim evCode As Byte = setOPT_EV(slu.mgpi2.exPack)

			compileEVENT(bIMP, evidDT, bb, evID, evCode, intb, payloadDT, ppyload)
		End If

		Dim iinf As BEST_LIB.info.tINFO = Nothing

		If String.IsNullOrEmpty(iinf.projname) Then
			iinf.projname = "EMPTY_NAME_"
		End If
		Dim busf As Byte = convZAC_SLU_BUSID(slu.bus & ":0")		'Ok
		Dim strnam As String
		' In VB, Nothing also compares equal to "", so a missing name gets the placeholder as
		' well.
		If slu.name = "" Then
			strnam = "EMPTY_NAME"
		Else
			strnam = slu.name
		End If
		Dim busn() As Byte = convNAME(strnam)			'Ok
		' The ZAC count is the number of *.slu files in the repository folder, narrowed to Short;
		' the CRC on the next line covers that same folder.
		numzac = BEST_LIB.Funzioni.convNUM(CType(BEST_LIB.Funzioni.repoSLUInfo.GetFiles("*.slu").Length, Short))            'Ok
		crcb = calculate_folder_crc32(BEST_LIB.Funzioni.repoSLUInfo.FullName)    'Ok

		crcf = convCRCL()				'Ok
		gpic = conv2GPIC(slu.gpi0, slu.gpi1)			'Ok
		packSpare = convSPARE(slu.hasBCK, slu.hasSHR)		'Ok
		necu = CType(BEST_LIB.Funzioni.ProjMan.ecu_count, Byte)                                           'Ok
		ecudata = convECUS(BEST_LIB.Funzioni.ProjMan.ecus)	'Ok

		Dim sltp As Byte = &H3
		slu_sono = convEQUALIZER(slu.aux)
		Dim eq_aux2() As Byte = convEQUALIZER(slu.aux2)
		keypad = convEQUALIZER(slu.kbd)
		exp = convEXP(0)
		stpt = convEXP(1)
		authsys = convAUTH()                    'Ok

		term = convTERM(slu.terminal_mode)
		' The packed manual-message mode is also written back to slu.manual_msg before being
		' packed into the sysg section.
		Dim sltmode As Byte = conv2MANUALMSG(slu.mgpi1, slu.mgpi2, slu.mzonegpi1, slu.mzonegpi2)
		slu.manual_msg = sltmode

		' 'composizione FILE SLU
		Dim idx As Integer = 0
		'AUDIO_REPO TYPE SECTION
		PackBytes(arrslu, BitConverter.GetBytes(CType(0, UShort)), idx)
		' Each section starts with a two-byte index from BitConverter (0 here, then 1 to 5), a
		' marker byte (81 to 86) and reserved padding, followed by that section's data.
		PackBytes(arrslu, CType(81, Byte), idx)    'Spare tra version e slu_id
		PackBytes(arrslu, xRFUx(3), idx)				'3BYTE RFU
		'SLU SETTINGS
		PackBytes(arrslu, pp, idx)						'Ok
		PackBytes(arrslu, busn, idx)				'Ok
		PackBytes(arrslu, numzac, idx)			'Ok
		PackBytes(arrslu, crcb, idx)
		PackBytes(arrslu, crcf, idx)					'Ok
		PackBytes(arrslu, xRFUx(), idx)				'RFU
		PackBytes(arrslu, gpic, idx)					'Ok
		PackBytes(arrslu, packSpare, idx)					'Ok
		PackBytes(arrslu, necu, idx)                                    'Ok
		'DATA_ECU SECTION+RFU
		PackBytes(arrslu, BitConverter.GetBytes(CType(1, UShort)), idx)	'identifier ECUS
		PackBytes(arrslu, CType(82, Byte), idx)		'identifier ECUS
		PackBytes(arrslu, xRFUx(3), idx)
		PackBytes(arrslu, ecudata, idx)
		PackBytes(arrslu, xRFUx(2), idx)
		'EQ SECTION
		PackBytes(arrslu, BitConverter.GetBytes(CType(2, UShort)), idx)
		PackBytes(arrslu, CType(83, Byte), idx)
		PackBytes(arrslu, xRFUx(2), idx)
		PackBytes(arrslu, sltp, idx)                        'sono linea tipo 3
		PackBytes(arrslu, slu_sono, idx)				'sono value 3 byte
		PackBytes(arrslu, keypad, idx)					'3
		PackBytes(arrslu, eq_aux2, idx)
		PackBytes(arrslu, xRFUx(16), idx)
		'EXP SECTION
		PackBytes(arrslu, BitConverter.GetBytes(CType(3, UShort)), idx)
		PackBytes(arrslu, CType(84, Byte), idx)
		PackBytes(arrslu, xRFUx(3), idx)
		PackBytes(arrslu, exp, idx)
		'STPT SECTION
		PackBytes(arrslu, BitConverter.GetBytes(CType(4, UShort)), idx)
		PackBytes(arrslu, CType(85, Byte), idx)
		PackBytes(arrslu, xRFUx(3), idx)
		PackBytes(arrslu, stpt, idx)
		'authsys section
		PackBytes(arrslu, BitConverter.GetBytes(CType(5, UShort)), idx)
		PackBytes(arrslu, CType(86, Byte), idx)
		PackBytes(arrslu, xRFUx(3), idx)
		PackBytes(arrslu, authsys, idx)
		'sysg
		PackBytes(arrslu, CType(slu.c_ver, Byte), idx)
		PackBytes(arrslu, term, idx)    'TEST MODE
		PackBytes(arrslu, CType(slu.low_power_test_period, Byte), idx)
		PackBytes(arrslu, CType(slu.low_power_test_duration, Byte), idx)
		PackBytes(arrslu, sltmode, idx)
		PackBytes(arrslu, CType(slu.manual_msg_time, Byte), idx)
		PackBytes(arrslu, xRFUx(6), idx)

		' tableSLU is replaced rather than appended to, so only the last SLU compiled is kept.
		tableSLU = arrslu
	End Sub

	''' <summary>
	''' Bit 1 marks a spare and bit 2 a shared spare. Sharing counts only with a spare: (False,
	''' True) gives 0, (True, False) gives 1, (True, True) gives 3.
	''' </summary>
	Function convSPARE(ByVal spare As Boolean, ByVal share As Boolean) As Byte
		If spare = False Then
			Return CType(0, Byte)
		Else
			If spare = True And share = False Then
				Return CType(1, Byte)
			ElseIf spare = True And share = True Then
				Return CType(3, Byte)
			End If
		End If
		Return CType(1, Byte)
	End Function
	''' <summary>
	''' The terminal mode must be 0–255 to narrow to a byte.
	''' </summary>
	Function convTERM(ByVal term As Integer) As Byte
		Return CType(term, Byte)
	End Function
	Function convMANUALMSG(ByVal mmsg As Integer) As Byte
		Return CType(mmsg, Byte)
	End Function
	''' <summary>
	''' Returns 16 bytes: the two project passwords as 2-byte values in BitConverter order at
	''' offsets 0 and 2, and the other 12 bytes left zero.
	''' </summary>
	Function convAUTH() As Byte()
		Dim autharr As Byte() = New Byte(15) {}
		Dim pwd2 As UShort = New UShort
		Dim pwd3 As UShort = New UShort

		pwd2 = CType(BEST_LIB.Funzioni.ProjMan.pwd_2, UInt16)
		pwd3 = CType(BEST_LIB.Funzioni.ProjMan.pwd_3, UInt16)
		Array.Copy(BitConverter.GetBytes(pwd2), 0, autharr, 0, 2)
		Array.Copy(BitConverter.GetBytes(pwd3), 0, autharr, 2, 2)
		Return autharr
	End Function
	''' <summary>
	''' Returns 28 zero bytes whatever n is, so the EXP and STPT sections receive identical content.
	''' </summary>
	Function convEXP(ByVal n As Integer) As Byte()
		Dim exparr(27) As Byte							'28 bytes
		Return exparr
	End Function

	''' <summary>
	''' Writes the pair {0, 1} for each ECU that has a backup. ECUs without one write nothing, so
	''' later pairs move up. The 26-byte buffer holds 13 pairs.
	''' </summary>
	Function convECUS(ByVal e As List(Of BEST_LIB.ecu.tECU)) As Byte()
		Dim retv(25) As Byte
		Dim tmparr(1) As Byte
		Dim idx As Integer = 0
		Dim runn As Integer = 0

		For runn = 0 To e.Count - 1
			If e(runn).hasBCK = True Then
				tmparr(1) = 1
				PackBytes(retv, tmparr, idx)
			End If
		Next
		Return retv
	End Function

	''' <summary>
	''' Returns a 2-byte zero entry regardless of the ECU passed.
	''' </summary>
	Function convECU(ByVal t As BEST_LIB.ecu.tECU) As Byte()
		Dim ret(1) As Byte								'2 byte
		Return ret
	End Function
	''' <summary>
	''' Appends exactly one 4-byte entry to tableDAB for each of the 1000 indices, in index order.
	''' </summary>
	Sub analyzeDAB(ByVal myDAB As List(Of BEST_LIB.sel.tDABENTRY))
		Dim i As Integer
		Dim dstid() As Byte

		'composizione dell'oggetto DAB
		'4BYTE PER ENTRY * 1000 ENTRY
		For i = 0 To 999
			' myDAB must hold at least 1000 entries or Item(i) throws. An unused entry gets
			' destination bytes FF FF.
			If myDAB.Item(i).isUsed() = False Then
				dstid = {&HFF, &HFF}
			Else
				' Destinations containing "GL:" get a fixed entry instead of an address lookup.
				If myDAB.Item(i).dest.Contains("GL:") = False Then
					dstid = setDT_ID(convADDR(myDAB.Item(i).addr))
				Else
					'DESTINAZIONI GO LOCAL/GO BASE.
					tableDAB.Add({&H0, &H0, &HFF, &HFF})
					' The jump skips the shared Add below, so a "GL:" index still yields only one
					' entry.
					GoTo skip
				End If
			End If
			' Each ordinary entry is 2 reserved bytes followed by the 2-byte destination id.
			tableDAB.Add(ArrayConcat(xRFUx(2), dstid))
skip:
		Next

	End Sub
End Module
