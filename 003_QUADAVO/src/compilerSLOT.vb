' Builds the 32-byte slot records for ZAC, SAC and MML units, and the event records for ZAC
' general-purpose inputs. analyzeZAC walks a list of ZACs and compiles events for enabled manual
' inputs (type 9). Only when neither manual input is enabled does it compile events for the plain
' inputs (type 3). It then hands each unit to convSLOT, while analyzeSAC and analyzeMML only call
' convSLOT. convSLOT chooses convZAC, convSAC or convMML by runtime type and appends the result to
' the shared tableSLOTS, so record order follows call order. Each record is bus byte, slot-type
' byte, name bytes and a 20-byte type-specific block, written with PackBytes and a running index.
Option Explicit On
Imports BEST_LIB.zac
Imports BEST_LIB.sac
Imports BEST_LIB.mml

Module compilerSLOT
	''' <summary>
	''' Each field is converted first and packed afterwards, so the conversions can run in any
	''' order, but the PackBytes calls below fix the byte layout of the record.
	''' </summary>
	Function convZAC(ByVal z As tZAC) As Byte()
		Dim arrret(31) As Byte                      ':   ZAC SLOT MSG (32 BYTE)
		' The 20-byte ZAC-specific block is filled first, then copied whole into the outer record
		' after the bus, type and name bytes.
		Dim arrZACMSG(19) As Byte

		Dim bus As Byte = convZAC_SLU_BUSID(z.bus)
		Dim gpic As Byte
		Dim music_vol() As Byte
		Dim musicvol As Byte
		Dim msg0() As Byte
		Dim msg1() As Byte
		Dim equalizer() As Byte
		Dim slot_info As Byte
		Dim auto_vol As Byte
		Dim crc_msg0() As Byte
		Dim crc_msg1() As Byte
		Dim pack_settings() As Byte
		Dim name() As Byte
		Dim slot_type As Byte
		'			GPIC
		gpic = conv2GPIC(z.gpi_0, z.gpi_1)
		'			VOLUME MUSIC
		music_vol = BitConverter.GetBytes(z.music_vol)
		' Only the first byte from BitConverter is kept, which is the least significant byte on
		' little-endian hosts: a volume of 300 (0x12C) becomes 0x2C, or 44.
		musicvol = music_vol(0)
		'			MSG 0
		msg0 = convMSGID(z.msg_0, BEST_LIB.BEST_H.AudioType.TYPE1)
		'			MSG 1
		msg1 = convMSGID(z.msg_1, BEST_LIB.BEST_H.AudioType.TYPE2)
		'			EQUALIZER
		equalizer = convEQUALIZER(z)
		'			SLOT INFO
		slot_info = convZACINFO(z.line_ctrl, z.amp_ctrl, z.auto_vol, z.music, z.msg_0.enable, z.msg_1.enable, z.line2_ctrl, z.en_seconda_linea)
		'			VOLUME AUTO
		auto_vol = CType(z.auto_vol, Byte)
		'			MSG0 CRC
		crc_msg0 = calculate_crc(z.msg_0, BEST_LIB.BEST_H.RepoType.WAV_REPO).bytes
		'			MSG1 CRC
		crc_msg1 = calculate_crc(z.msg_1, BEST_LIB.BEST_H.RepoType.WAV_REPO).bytes
		'			SETTINGS
		pack_settings = set_hw_settings(z.settings)
		'			NAME
		name = convNAME(z.name)

		' Only the exact string "AB" selects base type 2; any other value, including an empty one,
		' gives type 1.
		If z.tipo_zac = "AB" Then
			slot_type = convSlotTypeZAC(True, z.aux1, z.aux2, z.auxl)
		Else
			slot_type = convSlotTypeZAC(False, z.aux1, z.aux2, z.auxl)
		End If

		'inizio composizione ZAC SPECIFIC INFO
		Dim idx As Integer = 0
		' The order of these calls is the wire layout: gpic, music volume, message 0, message 1,
		' equalizer, info bits, auto volume, both CRCs, then the 4 settings bytes. Moving one call
		' shifts every later field.
		PackBytes(arrZACMSG, gpic, idx)
		PackBytes(arrZACMSG, musicvol, idx)
		PackBytes(arrZACMSG, msg0, idx)
		PackBytes(arrZACMSG, msg1, idx)
		PackBytes(arrZACMSG, equalizer, idx)
		PackBytes(arrZACMSG, slot_info, idx)
		PackBytes(arrZACMSG, auto_vol, idx)
		PackBytes(arrZACMSG, crc_msg0, idx)
		PackBytes(arrZACMSG, crc_msg1, idx)
		PackBytes(arrZACMSG, pack_settings, idx)

		' The index is reset because the same running counter is reused to fill the outer 32-byte
		' record from its first byte.
		idx = 0
		PackBytes(arrret, bus, idx)
		PackBytes(arrret, slot_type, idx)
		PackBytes(arrret, name, idx)
		' Any bytes of arrret left unwritten after the block keep their zero value from the array
		' declaration.
		PackBytes(arrret, arrZACMSG, idx)

		Return arrret
	End Function
	''' <summary>
	''' Same outer layout as convZAC (bus, type, name, 20-byte block). The MML block carries only
	''' volume, equalizer and a flag byte, separated by reserved filler.
	''' </summary>
	Function convMML(ByVal m As tMML) As Byte()
		Dim arrret(31) As Byte						':	MML SLOT MSG (32 BYTE)
		Dim arrMMLMSG(19) As Byte                   '20 BYTE di messaggio MML specific
		Dim bus As Byte                             '1 BYTE			'GESTIONE BUS
		Dim mmlinfo As Byte                         '1 BYTE			'MML INFO
		Dim idx As Integer = 0

		Dim name() As Byte
		Dim musicvol As Byte
		Dim equalizer() As Byte

		bus = convZAC_SLU_BUSID(m.fakeBus)
		mmlinfo = convSlotTypeMML()
		name = convNAME(m.name)
		' As in convZAC, only the low byte of the output volume is kept.
		musicvol = BitConverter.GetBytes(m.out_vol)(0)
		equalizer = convEQUALIZER_MML(m)
		Dim pr As Byte = convMMLINFO(m.integrita_ctrl, m.en_mvl)

		PackBytes(arrMMLMSG, xRFUx(1), idx)              '1 byte RFU
		PackBytes(arrMMLMSG, musicvol, idx)             '1 byte volume
		PackBytes(arrMMLMSG, xRFUx(4), idx)              '4 byte RFU
		PackBytes(arrMMLMSG, equalizer, idx)             '3 BYTE EQUALIZER
		PackBytes(arrMMLMSG, pr, idx)                    '1 byte info
		PackBytes(arrMMLMSG, xRFUx(9), idx)              '9 byte RFU

		idx = 0
		PackBytes(arrret, bus, idx)                       '1 BYTE			GESTIONE BUS
		PackBytes(arrret, mmlinfo, idx)                     '1 BYTE			MML INFO
		PackBytes(arrret, name, idx)                      '8 BYTE			NOME
		PackBytes(arrret, arrMMLMSG, idx)                '20 BYTE di messaggio MML specific
		Return arrret
	End Function

	''' <summary>
	''' Packs four hardware settings into 4 bytes. The line test window and the fail threshold share
	''' byte 0 as its high and low nibbles.
	''' </summary>
	Function set_hw_settings(ByVal zSett As BEST_LIB.zac.ZacSettings) As Byte()
		Dim tmp As Integer
		Dim tmp1 As Integer
		Dim tmp2 As Integer
		Dim retarr(3) As Byte
		' A negative value means "use the project default".
		Dim def As BEST_LIB.zac.ZacSettings = BEST_LIB.Funzioni.ProjMan.default_zac_settings()
		' Each negative field is replaced by the project default before packing, so the packed
		' bytes never come from a negative value.
		If zSett.line_test_window < 0 Then zSett.line_test_window = def.line_test_window
		If zSett.line_fail_threshold < 0 Then zSett.line_fail_threshold = def.line_fail_threshold
		If zSett.line_v < 0 Then zSett.line_v = def.line_v
		If zSett.delta_v < 0 Then zSett.delta_v = def.delta_v
		If zSett.delta_load < 0 Then zSett.delta_load = def.delta_load
		' Example: window 3 and threshold 5 give (3 << 4) + 5 = 48 + 5 = 53 (0x35). The threshold
		' must stay within 0–15 or it spills into the window nibble.
		tmp = (zSett.line_test_window << 4)
		tmp1 = zSett.line_fail_threshold
		tmp2 = tmp + tmp1
		retarr(0) = (CType(tmp2, Byte))
		' Each of the remaining settings must fit in a byte (0–255) to be narrowed by CType.
		retarr(1) = (CType(zSett.line_v, Byte))
		retarr(2) = (CType(zSett.delta_v, Byte))
		retarr(3) = (CType(zSett.delta_load, Byte))
		Return retarr
	End Function
	''' <summary>
	''' The SAC record uses slot type 2 written as a literal. Its 20-byte block holds the config
	''' byte, the origin ZAC byte and 16 reserved bytes.
	''' </summary>
	Function convSAC(ByVal s As tSAC) As Byte()
		Dim arrret(31) As Byte			'32BYTE
		Dim arrSACINFO(19) As Byte		'20BYTE
		Dim bus As Byte					'1 BYTE		'BUS LIST
		Dim slottype As Byte            '1 BYTE		'SLOT TYPE
		Dim idx As Integer = 0

		Dim slotINFO As Byte            '1 BYTE		'SLOT INFO
		Dim zacm5 As Byte               '1 BYTE		'ZACM5 (SLOT DI PROVENIENZA)
		Dim transpath() As Byte    		'8 BYTE		NOME TRASPORTO
		'----------------------------------------------------------------------

		bus = convZAC_SLU_BUSID(s.fakeBus)
		slotINFO = convSACCFG(s.autovol)
		' The origin ZAC is identified by a single byte derived from the colon-separated string in
		' slotZac; see convSACZACM.
		zacm5 = convSACZACM(s.slotZac)
		transpath = convNAME(s.name)
		Dim indice As Integer = 0
		' A separate counter is used for the inner block so that idx stays at 0 for the outer
		' record.
		PackBytes(arrSACINFO, slotINFO, indice)
		PackBytes(arrSACINFO, zacm5, indice)
		PackBytes(arrSACINFO, xRFUx(16), indice)

		idx = 0
		PackBytes(arrret, bus, idx)
		PackBytes(arrret, 2, idx)                       'set slot type SAC
		PackBytes(arrret, transpath, idx)
		PackBytes(arrret, arrSACINFO, idx)

		Return arrret               '32 byte (slot type 2)
	End Function

	Function convZACINFO(ByVal lineCTRL As Boolean, ByVal ampCTRL As Boolean, ByVal autoVOL As Integer, ByVal music As Boolean, _
						ByVal enm0 As Boolean, ByVal enm1 As Boolean, ByVal line2CTRL As Boolean, ByVal seconda_linea_abilitata As Boolean) As Byte
		Dim info As Byte = 0
		If CBool(lineCTRL) = True Then
			info = info Or 128
		End If
		If CBool(ampCTRL) = True Then
			info = info Or 64
		End If
		' Any positive auto volume sets bit 32. The volume value itself is also stored as a
		' separate byte by convZAC.
		If CInt(autoVOL) > 0 Then
			info = info Or 32
		End If
		If CBool(music) = True Then
			info = info Or 16
		End If
		If CBool(line2CTRL) = True Then
			info = info Or 8
		End If
		If CBool(seconda_linea_abilitata) = True Then
			info = info Or 4
		End If
		If CBool(enm1) = True Then
			info = info Or 2
		End If
		If CBool(enm0) = True Then
			info = info Or 1
		End If
		Return info
	End Function
	''' <summary>
	''' Bit 2 marks the enable flag for abilita_mvl and bit 1 marks integrity control, so both set
	''' give 3.
	''' </summary>
	Function convMMLINFO(ByVal integrityCTRL As Boolean, ByVal abilita_mvl As Boolean) As Byte
		Dim info As Byte = 0
		If CBool(abilita_mvl) = True Then
			info = info Or 2
		End If
		If CBool(integrityCTRL) = True Then
			info = info Or 1
		End If
		Return info
	End Function
	''' <summary>
	''' The base code is 2 for an AB ZAC, else 1, with auxiliary music sources added on top.
	''' Example: AB with aux1 only gives 2 + 16 = 18. auxl adds &amp;H30 (48), the same amount as
	''' aux1 and aux2 together.
	''' </summary>
	Function convSlotTypeZAC(ByVal zac_ab As Boolean, ByVal musica_aux1 As Boolean, ByVal musica_aux2 As Boolean, ByVal musica_auxl As Boolean)
		Dim typ As Byte = 0
		If zac_ab Then
			typ = 2
		Else
			typ = 1
		End If
		If musica_aux1 Then
			typ = typ + 16
		End If
		If musica_aux2 Then
			typ = typ + 32
		End If
		If musica_auxl Then
			typ = typ + &H30
		End If
		Return typ
	End Function
	''' <summary>
	''' Fixed slot-type codes: MML 3, MNL 4, MIO 5, alongside ZAC 1 or 2 and SAC 2 used elsewhere in
	''' the module.
	''' </summary>
	Function convSlotTypeMML()
		Dim typ As Byte = 0
		typ = 3
		Return typ
	End Function
	Function convSlotTypeMIO()
		Dim typ As Byte = 0
		typ = 5
		Return typ
	End Function
	Function convSlotTypeMNL()
		Dim typ As Byte = 0
		typ = 4
		Return typ
	End Function
	''' <summary>
	''' For each ZAC, events are emitted before the slot record, so event and slot tables grow in
	''' the same ZAC order.
	''' </summary>
	Sub analyzeZAC(ByVal coll As List(Of BEST_LIB.zac.tZAC), ByVal bIMP As Byte)
		Dim slubus As Byte                   '        1BYTE
		Dim intb() As Byte                  '        p1-p7
		Dim evID As Byte                 '        1BYTE
		Dim exparg() As Byte                '        18BYTE -> MAX 7 PARAM
		Dim evCode As Byte                 ' CONST

		Dim payloadDT() As Byte
		Dim paymml() As Byte
		Dim co As Boolean = False
		Dim run As BEST_LIB.zac.tZAC
		Dim exparg_name(15) As Byte
		Dim ppyload() As Byte = {0, 0}
		For Each run In coll
			co = False

			slubus = convZAC_SLU_BUSID(run.bus)

			setDT_ID(compileADDR(run.bus))

			'CONTROLLO SE IP ABILITATO PER ID_MSG O INPUT_RAW

			If run.mgpi_0.ENABLE Then
				'GPI_0
				exparg = compilePE(run.mgpi_0.exPack)
				' The event id tells input 0 (0) from input 1 (1); the manual and plain variants
				' reuse the same ids.
				evID = &H0
				intb = setEP_ID(exparg)
				paymml = setDT_ID(compileADDR(run.bus))
				evCode = setOPT_EV(run.mgpi_0.exPack)
				' Manual input events use event type 9, and their payload is addressed to the
				' ZAC's own bus rather than to the pack destination.
				compileEVENT(bIMP, 9, slubus, evID, evCode, intb, paymml, ppyload)

				co = True
			End If
			If run.mgpi_1.ENABLE Then  'GPI_1
				exparg = compilePE(run.mgpi_1.exPack)
				evID = &H1
				intb = setEP_ID(exparg)
				paymml = setDT_ID(compileADDR(run.bus))
				evCode = setOPT_EV(run.mgpi_1.exPack)
				compileEVENT(bIMP, 9, slubus, evID, evCode, intb, paymml, ppyload)

				co = True
			End If

			' co records whether any manual input was compiled. When one was, the plain input
			' events of this ZAC are not emitted at all.
			If co = False Then
				If run.gpi_0.ENABLE Then
					exparg = compilePE(run.gpi_0.exPack)
					evID = &H0
					intb = setEP_ID(exparg)
					' Plain input events use type 3 and are addressed to the destination stored in
					' the input's exec pack.
					payloadDT = setDT_ID(compileADDR(run.gpi_0.exPack.destination))
					evCode = setOPT_EV(run.gpi_0.exPack)
					compileEVENT(bIMP, 3, slubus, evID, evCode, intb, payloadDT, ppyload)
				End If
				If run.gpi_1.ENABLE Then
					exparg = compilePE(run.gpi_1.exPack)
					evID = &H1
					intb = setEP_ID(exparg)
					payloadDT = setDT_ID(compileADDR(run.gpi_1.exPack.destination))
					evCode = setOPT_EV(run.gpi_1.exPack)
					compileEVENT(bIMP, 3, slubus, evID, evCode, intb, payloadDT, ppyload)
				End If
			End If

			' convSLOT runs for every ZAC, whether or not any input event was compiled.
			convSLOT(run)
		Next

	End Sub
	''' <summary>
	''' Dispatches on the runtime type of zs. An object of none of the three types leaves slotmsg as
	''' 32 zero bytes, which is still appended.
	''' </summary>
	Sub convSLOT(ByVal zs As Object)
		Dim slotmsg(31) As Byte                   'ZAC,SAC OR MML SLOT MSG (32 BYTE)
		Dim zc As New tZAC
		Dim sc As New tSAC
		Dim mm As New tMML

		If TypeOf zs Is tZAC Then
			zc = CType(zs, tZAC)
			slotmsg = convZAC(zc)
		ElseIf TypeOf zs Is tSAC Then
			sc = CType(zs, tSAC)
			slotmsg = convSAC(sc)
		ElseIf TypeOf zs Is tMML Then
			mm = CType(zs, tMML)
			slotmsg = convMML(mm)
		End If
		' tableSLOTS is rebuilt by concatenation, so each call appends one record after all
		' earlier ones.
		tableSLOTS = ArrayConcat(tableSLOTS, slotmsg)
	End Sub
	Sub analyzeSAC(ByVal coll As ICollection, ByVal bIMP As Byte)

		Dim run As BEST_LIB.sac.tSAC
		' OfType drops elements that are not tSAC instead of raising an error.
		For Each run In coll.OfType(Of BEST_LIB.sac.tSAC)()
			convSLOT(run)
		Next

	End Sub
	Sub analyzeMML(ByVal coll As ICollection, ByVal bIMP As Byte)

		Dim run As BEST_LIB.mml.tMML
		For Each run In coll.OfType(Of BEST_LIB.mml.tMML)()
			convSLOT(run)
		Next

	End Sub
	''' <summary>
	''' Joins the second and third colon-separated fields as one hex number. Example: "x:1:A" gives
	''' "&amp;H1A", which is 26. The string needs at least three fields, and the result must fit in
	''' a byte.
	''' </summary>
	Function convSACZACM(ByVal zacmaster As String) As Byte
		Dim res As Byte
		Dim st1 As String
		Dim st2 As String

		st1 = zacmaster.Split(":")(1)
		st2 = zacmaster.Split(":")(2)
		res = Val("&H" & st1 & st2)
		Return res

	End Function
	''' <summary>
	''' Auto volume sets bit 32, the same position convZACINFO uses for its auto-volume bit; no
	''' other bit is ever set here.
	''' </summary>
	Function convSACCFG(ByVal autovol As Boolean) As Byte
		Dim tmp As Integer = 0

		If CBool(autovol) = True Then
			tmp = tmp + 32
		End If

		Return (CType(tmp, Byte))
	End Function

End Module
