' Builds the binary tables that are written to the device: action records (PE), destination rows
' (ADDR), event rows (SRC) and the bit-packed configuration bytes. compilePE and convADDR turn
' project objects into fixed-length byte records by filling a zeroed buffer left to right through
' PackBytes. setEP_ID and setDT_ID place these records in the shared tablePE and tableADDR lists,
' where a record's list position becomes its 2-byte ID. compileEVENT then appends event rows that
' cite those IDs to tableSRC. The same module also computes checksums over message files by
' summing their bytes.
Imports BEST_LIB
Imports BEST_LIB.exec_pack
Imports BEST_LIB.Funzioni
Imports BEST_LIB.Funzioni.ProjMan
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Strutture
Imports System.IO
Imports System.Text

Module compilerLIB

#Region "define"
    ''' <summary>
    ''' Lists of compiled rows shared across the module; a row's position in its list is the ID that
    ''' events and GPI fields cite, so rows must only be appended, never reordered or removed, once
    ''' IDs have been handed out.
    ''' </summary>
    Public tablePE As List(Of Byte())
    Public tableADDR As List(Of Byte())
    Public tableDAB As List(Of Byte())
    Public tableSRC As List(Of Byte())
    Public tableKBD As Byte()
    Public tableSLU As Byte()
    Public tableSLOTS As Byte()
    Public PID As Integer
    Public DID As Integer



    Public Const lenPE As Integer = 32
    Public Const lenSRC As Integer = 16
    Public Const lenDAB As Integer = 4
    Public Const lenSLOT As Integer = 32
    Public Const lenSLU As Integer = 204
    Public Const lenKBD As Integer = 32
    Public Const lenECU As Integer = 2
    Public Const lenEXP As Integer = 28
    Public Const nECU As Integer = 13
    Public Const lenPAYLOAD As Integer = 20
    Public Const lenAUDIOINFO As Integer = 4
    Public Const lenZAC As Integer = 20
    Public Const lenK As Integer = 16
    Public Const lenADDR As Integer = 16
    Public Const lenNAME As Integer = 10
    Public Const lenADDR_ROW As Integer = 32
    Public Const lenDAB_ROW As Integer = 32
    Public Const lenSLUBRICK As Integer = 34

    Public Const EP_TYPE_SOUNDPACK As Byte = 1

    Public Enum AUDIO_TYPE As Integer
        ERR = 0
        MSG_ZAC = 1
        WAVE = 2
        MIC = 3
        MUSIC = 4
        ETH = 5
        NONE = 255
    End Enum

    Public Enum SOURCE_TYPE As Integer
        busERR = 0
        busSYS = 1
        busSLU_GPI = 2
        busZAC_GPI = 3
        busMIC = 4
        busPC = 5
        busMNL_AUDIO = 6
        busMNL_CMD = 7
        busMAN_SLU_GPI = 8
        busMAN_ZAC_GPI = 9
    End Enum

    Public Const ERR As Byte = 255


    Public Const PTT As Byte = 1

    Public Const Short1 As Byte = 2

    Public Const KeyOFF As Byte = 255

    Public Const slotZAC As Byte = 1

    Public Const slotZAC_AB As Byte = 2

    Public Const slotMML As Byte = 3

    Public Const slotMNL As Byte = 4

    Public Const slotMIO As Byte = 5

    Public Const slotSAC As Byte = 2


    Public Const KBD1 As Byte = 1

    Public Const KBD6 As Byte = 2

    Public Const KBDD As Byte = 3

    Public Const KBVFF As Byte = 1

    Public Const KBVFFP As Byte = 1

    Public tabSRC As Compiler.tBINTABLE
    Public tabSLU As Compiler.tBINTABLE
    Public tabSLOTS As Compiler.tBINTABLE
    Public tabPE As Compiler.tBINTABLE
    Public tabKBD As Compiler.tBINTABLE
    Public tabADDR As Compiler.tBINTABLE
    Public tabDAB As Compiler.tBINTABLE

    ''' <summary>
    ''' Crea le liste delle tabelle (initTABLES le svuota soltanto) e i descrittori con cui
    ''' COMPROGRAM_MAN.store_tab scrive ogni tabella sul dispositivo: lunghezza riga e comandi
    ''' READ, ERASE, SAVE, COUNT. La SLU va a mattoni di 34 byte (204 = 6 mattoni) e non ha COUNT.
    ''' </summary>
    Sub New()
        tablePE = New List(Of Byte())
        tableADDR = New List(Of Byte())
        tableDAB = New List(Of Byte())
        tableSRC = New List(Of Byte())

        ' Each descriptor pairs a table's row length with the USB commands used to read, erase,
        ' save and count that table.
        tabSRC = New Compiler.tBINTABLE(lenSRC, USB_IO.USB_COMMAND_ID.ID_READ_EV, USB_IO.USB_COMMAND_ID.ID_ERASE_EV, USB_IO.USB_COMMAND_ID.ID_SAVE_EV, USB_IO.USB_COMMAND_ID.ID_COUNT_EV, "SRC")
        tabPE = New Compiler.tBINTABLE(lenPE, USB_IO.USB_COMMAND_ID.ID_READ_EP, USB_IO.USB_COMMAND_ID.ID_ERASE_EP, USB_IO.USB_COMMAND_ID.ID_SAVE_EP, USB_IO.USB_COMMAND_ID.ID_COUNT_EP, "PE")
        tabADDR = New Compiler.tBINTABLE(lenADDR_ROW, USB_IO.USB_COMMAND_ID.ID_READ_DP, USB_IO.USB_COMMAND_ID.ID_ERASE_DP, USB_IO.USB_COMMAND_ID.ID_SAVE_DP, USB_IO.USB_COMMAND_ID.ID_COUNT_DP, "ADDR")
        tabDAB = New Compiler.tBINTABLE(lenDAB, USB_IO.USB_COMMAND_ID.ID_READ_AB, USB_IO.USB_COMMAND_ID.ID_ERASE_AB, USB_IO.USB_COMMAND_ID.ID_SAVE_AB, USB_IO.USB_COMMAND_ID.ID_COUNT_AB, "DAB")
        tabSLOTS = New Compiler.tBINTABLE(lenSLOT, USB_IO.USB_COMMAND_ID.ID_READ_SC, USB_IO.USB_COMMAND_ID.ID_ERASE_SC, USB_IO.USB_COMMAND_ID.ID_SAVE_SC, USB_IO.USB_COMMAND_ID.ID_COUNT_SC, "SLOTS")
        tabKBD = New Compiler.tBINTABLE(lenKBD, USB_IO.USB_COMMAND_ID.ID_READ_KB, USB_IO.USB_COMMAND_ID.ID_ERASE_KB, USB_IO.USB_COMMAND_ID.ID_SAVE_KB, USB_IO.USB_COMMAND_ID.ID_COUNT_KB, "KBD")
        tabSLU = New Compiler.tBINTABLE(lenSLUBRICK, USB_IO.USB_COMMAND_ID.ID_READ_SLU_CFG_BRICK, USB_IO.USB_COMMAND_ID.ID_ERASE_SLU_CFG, USB_IO.USB_COMMAND_ID.ID_SAVE_SLU_CFG_BRICK, USB_IO.USB_COMMAND_ID.ID_OK, "SLU")
    End Sub

#End Region


#Region "mathHILO"

    ''' <summary>
    ''' The result is the full row built by convADDR (16 address bytes, 10 name bytes, zero padding
    ''' up to 32), not just the 16-byte array allocated here.
    ''' </summary>
    Function compileADDR(ByVal stringADDR As String) As Byte()
        Dim myADDR(lenADDR - 1) As Byte
        myADDR = convADDR(stringADDR)
        Return myADDR
    End Function

    ''' <summary>
    ''' Layout of the 32-byte record: type (1), priority (1), payload (20), name (10), which fills
    ''' lenPE exactly. For a non-sound pack the payload is the single byte 255, so only 13 bytes are
    ''' written and the rest stay zero.
    ''' </summary>
    Function compilePE(ByVal PE As execPack) As Byte()
        Dim myPE(lenPE - 1) As Byte
        Dim myNAME(lenNAME - 1) As Byte
        Dim myPRTY As Byte
        Dim myPAYLOAD() As Byte
        Dim myTYPE As Byte


        myTYPE = convPE_TYPE(PE.type)

        myPRTY = PE.priority

        myPAYLOAD = convPAYLOAD(PE.payload, PE.type)

        myNAME = convNAME(PE.name)

        Dim idx As Integer
        idx = 0

        PackBytes(myPE, myTYPE, idx)

        PackBytes(myPE, myPRTY, idx)

        PackBytes(myPE, myPAYLOAD, idx)

        PackBytes(myPE, myNAME, idx)

        Return myPE

    End Function

#End Region

#Region "pack"
    ''' <summary>
    ''' Copies a field into pack at ind and moves ind past it, so successive calls lay fields out
    ''' back to back; Array.Copy throws if the field runs past the end of pack.
    ''' </summary>
    Sub PackBytes(ByRef pack() As Byte, ByVal field() As Byte, ByRef ind As Integer)

        Array.Copy(field, 0, pack, ind, field.Length)

        ind = ind + field.Length

    End Sub

    ''' <summary>
    ''' Single-byte form of PackBytes: writes one byte and advances ind by one.
    ''' </summary>
    Sub PackBytes(ByRef pack() As Byte, ByVal field As Byte, ByRef ind As Integer)

        pack(ind) = field
        ind = ind + 1

    End Sub


    ''' <summary>
    ''' Zero byte used to fill reserved positions in packed records.
    ''' </summary>
    Function xRFUx() As Byte

        Return 0

    End Function


#End Region

#Region "internals"

    ''' <summary>
    ''' Matches only the first 16 bytes (the address bitmap) of each 32-byte row, so the name bytes
    ''' play no part in the match; the first matching row wins.
    ''' </summary>
    Function getEXDID(ByVal ADDR() As Byte) As Integer         ' cerca subrecord indicazioni in table e ne ritorna indice; se non trovato ritorna -1

        For i = 0 To (tableADDR.Count - 1)

            Dim tablePart() As Byte = tableADDR.Item(i)
            Dim eqINT As Boolean = True
            Dim w As Integer = 0

            Do

                eqINT = (tablePart(w) = ADDR(w))
                If eqINT = False Then Exit Do

                w = w + 1

            Loop While w <= lenADDR - 1

            If eqINT = True Then Return i

        Next

        Return -1

    End Function

    ''' <summary>
    ''' Returns the position of the first row whose 32 bytes all equal PE, or -1; conv2GPIP uses
    ''' this to turn a compiled action into its table ID.
    ''' </summary>
    Function get_existing_ep_id(ByVal PE() As Byte) As Integer

        For i = 0 To (tablePE.Count - 1)

            Dim tablePart() As Byte = tablePE.Item(i)

            Dim eqint As Boolean = True

            Dim w As Integer = 0

            Do

                eqint = (tablePart(w) = PE(w))

                If eqint = False Then Exit Do

                w = w + 1

            Loop While w <= lenPE - 1

            If eqint = True Then Return i

        Next

        Return -1

    End Function
#End Region


#Region "conv"

    ''' <summary>
    ''' Pads the name with spaces to 10 characters and encodes the first 10, so longer names are cut
    ''' and "DIALER" becomes "DIALER" plus four spaces; ASCIIEncoding turns characters outside ASCII
    ''' into '?'.
    ''' </summary>
    Function convNAME(ByVal myNAME As String) As Byte()

        Dim myASCIIDecoder As New ASCIIEncoding

        Return myASCIIDecoder.GetBytes(myNAME.PadRight(lenNAME, " "), 0, lenNAME)

    End Function

    ''' <summary>
    ''' ReDim Preserve gives the local x a new array one longer, so the caller's array is not
    ''' resized; the grown copy is returned with y as its last element.
    ''' </summary>
    Public Function ArrayConcat(ByVal x() As Byte, ByVal y As Byte) As Byte()
        Dim szX As Integer = x.Length
        ReDim Preserve x(szX)
        x(x.Length - 1) = y
        Return x

    End Function

    ''' <summary>
    ''' Same idea for a whole array: grows a copy of x by y.Length and copies y in starting at the
    ''' old end, so {1,2} and {3} give {1,2,3}.
    ''' </summary>
    Public Function ArrayConcat(ByVal x() As Byte, ByVal y() As Byte) As Byte()
        Dim szX As Integer = x.Length
        ReDim Preserve x(szX + y.Length - 1) 'imposto nuove dimensioni dell'array (lunghezza originale + lunghezza aggiunta)
        y.CopyTo(x, szX) 'copio l'array y nell'elemento szX (ultimo della precedente dimensione x) di x
        Return x
    End Function

    ''' <summary>
    ''' Builds one 16-byte event row: importance, type, a reserved zero, source address, key or GPI,
    ''' options, then the action, destination and extension IDs. Six fixed bytes leave 10 for the
    ''' three IDs; any room left over stays zero, and IDs that do not fit make Array.Copy throw.
    ''' </summary>
    Sub compileEVENT(ByVal bIMP As Byte, ByVal bTYPE As Byte, ByVal bSRCADDR As Byte, ByVal bKEY_GPI As Byte, ByVal bOPT As Byte, ByVal bEP_ID() As Byte, ByVal bDT_ID() As Byte, ByVal bEXT_ID() As Byte)

        Dim bSRC(lenSRC - 1) As Byte
        Dim myIND As Integer
        myIND = 0

        PackBytes(bSRC, bIMP, myIND)
        PackBytes(bSRC, bTYPE, myIND)
        PackBytes(bSRC, xRFUx(), myIND)
        PackBytes(bSRC, bSRCADDR, myIND)
        PackBytes(bSRC, bKEY_GPI, myIND)
        PackBytes(bSRC, bOPT, myIND)
        PackBytes(bSRC, bEP_ID, myIND)
        PackBytes(bSRC, bDT_ID, myIND)
        PackBytes(bSRC, bEXT_ID, myIND)

        tableSRC.Add(bSRC)

    End Sub


    ''' <summary>
    ''' Packs treble, mid, bass and volume, in that order, as signed bytes. BlockCopy keeps the bit
    ''' pattern, so a level of -3 is stored as 0xFD.
    ''' </summary>
    Function convEQUALIZER(ByVal myEXPACK As soundPak) As Byte()                                       ' crea subrecord equalizzazione a partire da exec pack 

        Dim myEQ(3) As Byte

        Dim myEQ_S() As SByte
        Dim myEQ_T(3) As SByte


        myEQ_T(0) = myEXPACK.treb
        myEQ_T(1) = myEXPACK.mid
        myEQ_T(2) = myEXPACK.bass
        myEQ_T(3) = myEXPACK.vol

        myEQ_S = myEQ_T

        System.Buffer.BlockCopy(myEQ_S, 0, myEQ, 0, 4)

        Return myEQ

    End Function


    ''' <summary>
    ''' Same four-byte treble/mid/bass/volume layout, taken from an audio bus.
    ''' </summary>
    Function convEQUALIZER(ByVal a As audioBUS) As Byte()

        Dim myEQ(3) As Byte

        Dim myEQ_S() As SByte
        Dim myEQ_T(3) As SByte

        myEQ_T(0) = a.treb
        myEQ_T(1) = a.mid
        myEQ_T(2) = a.bass
        myEQ_T(3) = a.vol

        myEQ_S = myEQ_T

        System.Buffer.BlockCopy(myEQ_S, 0, myEQ, 0, 4)

        Return myEQ

    End Function

    ''' <summary>
    ''' Same layout, taken from a zac.tZAC object.
    ''' </summary>
    Function convEQUALIZER(ByVal z As zac.tZAC) As Byte() 'mappa livelli da audio

        Dim myEQ(3) As Byte

        Dim myEQ_S() As SByte
        Dim myEQ_T(3) As SByte

        myEQ_T(0) = z.treb
        myEQ_T(1) = z.mid
        myEQ_T(2) = z.bass
        myEQ_T(3) = z.vol

        myEQ_S = myEQ_T

        System.Buffer.BlockCopy(myEQ_S, 0, myEQ, 0, 4)

        Return myEQ

    End Function

    ''' <summary>
    ''' Same layout from the eq_ fields of an mml.tMML object.
    ''' </summary>
    Function convEQUALIZER_MML(ByVal z As mml.tMML) As Byte() 'mappa livelli da audio

        Dim myEQ(3) As Byte

        Dim myEQ_S() As SByte
        Dim myEQ_T(3) As SByte

        myEQ_T(0) = z.eq_treb
        myEQ_T(1) = z.eq_mid
        myEQ_T(2) = z.eq_bass
        myEQ_T(3) = z.eq_vol

        myEQ_S = myEQ_T

        System.Buffer.BlockCopy(myEQ_S, 0, myEQ, 0, 4)

        Return myEQ

    End Function

    ''' <summary>
    ''' A play mode of 0 is written as 0x80; every other value is stored as is, and CByte throws on
    ''' values outside 0 to 255.
    ''' </summary>
    Function convPLAYMODE(ByVal myPMOD As Integer) As Byte               ' crea subrecord con opt

        If myPMOD = 0 Then Return &H80
        Return CByte(myPMOD)

    End Function

    ''' <summary>
    ''' Four-byte audio entry: type code, a reserved zero, then the ID bytes from convNUM, which
    ''' should fill the last two positions.
    ''' </summary>
    Function convAUDIOINFO(ByVal myAI As audioInfo) As Byte()

        Dim myAUDIOINFO(lenAUDIOINFO - 1) As Byte
        Dim myTYPE As Byte
        Dim myID() As Byte

        myTYPE = convTYPE(myAI.type)
        myID = convNUM(CShort(convID(myAI.info, myAI.type)))

        Dim idx As Integer
        idx = 0

        PackBytes(myAUDIOINFO, myTYPE, idx)

        PackBytes(myAUDIOINFO, xRFUx(), idx)

        PackBytes(myAUDIOINFO, myID, idx)

        Return myAUDIOINFO

    End Function

#End Region

#Region "converters"

    ''' <summary>
    ''' Only bit 0 is used, set for alarm packs; every other pack gets 0.
    ''' </summary>
    Function setOPT_EV(ByVal myPACK As execPack) As Byte
        Dim OPT As Byte = 0

        If myPACK.isALARM = True Then OPT = &H1

        Return OPT
    End Function
    ''' <summary>
    ''' Maps project audio kinds onto the device codes in AUDIO_TYPE; both gong message kinds share
    ''' MSG_ZAC, and any kind not listed becomes ERR (0).
    ''' </summary>
    Function convTYPE(ByVal myTYPE As AudioType) As Byte
        Select Case myTYPE
            Case AudioType.msg_BEST
                Return AUDIO_TYPE.WAVE
            Case AudioType.micman
                Return AUDIO_TYPE.MIC
            Case AudioType.music
                Return AUDIO_TYPE.MUSIC
            Case AudioType.eth
                Return AUDIO_TYPE.ETH
            Case AudioType.msg_best_gong1
                Return AUDIO_TYPE.MSG_ZAC
            Case AudioType.msg_best_gong2
                Return AUDIO_TYPE.MSG_ZAC
            Case AudioType.none
                Return AUDIO_TYPE.NONE
            Case Else
                Return AUDIO_TYPE.ERR
        End Select
    End Function

    ''' <summary>
    ''' Only sound packs have a payload encoder; every other pack type yields the one-byte marker
    ''' 255.
    ''' </summary>
    Function convPAYLOAD(ByVal myPLD As Object, ByVal myTYPE As PackType) As Byte()

        Select Case myTYPE
            Case PackType.sound
                Dim val As Object = myPLD
                Dim f As soundPak = CType(val, soundPak)
                Return convSOUNDPACK(f)
            Case Else
                Dim errBytes(0) As Byte
                errBytes(0) = ERR
                Return errBytes
        End Select

    End Function

    ''' <summary>
    ''' Sound packs get type 1; every other type gets 255.
    ''' </summary>
    Function convPE_TYPE(ByVal myTYPE As PackType) As Byte

        Select Case myTYPE
            Case PackType.sound
                Return EP_TYPE_SOUNDPACK
            Case Else
                Return ERR
        End Select

    End Function

#End Region

#Region "ADDR"
    ''' <summary>
    ''' Builds a destination row: a 128-bit map with one bit per address, followed by a 10-byte
    ''' name. Each "x:y:z" group sets bit 9*(y-1)+z, and zone 1 shifts z by 3 first. For example
    ''' "1:1:2" gives bit 5, i.e. 0x04 in byte 0; "2:3:4" gives bit 22, i.e. 0x02 in byte 2. Indices
    ''' above 127 fall outside tmbin and throw.
    ''' </summary>
    Function convADDR(ByVal dest As String) As Byte()

        Dim gpLIST As List(Of String) = expand_address_group(dest) 'espansione indirizzi
        Dim addrData() As Byte = New Byte(lenADDR - 1) {}  'caricamento indirizzo
        Dim nameData(lenNAME - 1) As Byte  'caricamento nome
        Dim addrROW(lenADDR_ROW - 1) As Byte

        Dim zz, yy, xx As Byte
        Dim gpiterIND As Integer
        xx = 0
        yy = 0
        zz = 0

        Dim tmbin(127) As Char

        tmbin = arrayINIT(tmbin, "0")

        For Each gp In gpLIST 'ciclo gruppi di indirizzi

            ' "F:F:F" ends the scan, so it and any groups after it set no bits.
            If gp = "F:F:F" Then Exit For

            xx = gp.Split(":")(0)
            yy = gp.Split(":")(1)
            zz = gp.Split(":")(2)

            If yy = 1 Then 'ZONE 1
                zz = zz + 3
            End If

            gpiterIND = CType(9 * (yy - 1) + zz, Byte)

            tmbin(gpiterIND) = "1"

        Next

        Dim temp_in As Integer
        Dim temp_char() As Char

        ' Turns each run of 8 flag characters into one byte, most significant bit first, giving
        ' the 16 address bytes.
        For sk = 0 To 15

            ReDim temp_char(7)
            temp_in = sk * 8

            Array.Copy(tmbin.ToArray, temp_in, temp_char, 0, 8)

            addrData(sk) = bin2dec(temp_char)

        Next
        ' "F:F:F" is named "DIALER"; every other destination takes its name from
        ' get_destination_name.
        If dest = "F:F:F" Then

            nameData = convNAME("DIALER")

        ElseIf dest.Contains("G") Or dest.Contains("K") Then

            nameData = convNAME(get_destination_name(dest))


        Else

            nameData = convNAME(get_destination_name(dest)) 'nuova gestione dei nomearray

        End If

        Dim myIND As Integer
        myIND = 0

        ' 16 address bytes plus 10 name bytes fill 26 of the 32 row bytes; the last 6 stay zero.
        PackBytes(addrROW, addrData, myIND)
        PackBytes(addrROW, nameData, myIND)

        Return addrROW

    End Function
    ''' <summary>
    ''' Writes o into every element and returns the same array.
    ''' </summary>
    Function arrayINIT(ByVal arr As Array, ByVal o As Object) As Array

        For i As Integer = 0 To arr.Length - 1 'inizializzazione
            arr(i) = o
        Next

        Return arr
    End Function
    ''' <summary>
    ''' Reads 8 '0'/'1' characters most significant first, so "00000101" gives 5; any other
    ''' character makes CInt fail.
    ''' </summary>
    Function bin2dec(ByVal b As Char()) As Object
        Dim val As Byte = 0
        For i As Integer = 0 To &H7 Step 1
            val += CInt(b(i).ToString) * Math.Pow(2, (7 - i))
        Next
        Return val
    End Function

#End Region

#Region "convers2"

    ''' <summary>
    ''' Returns a 2-byte message index: disabled messages, and enabled ones of any other audio type,
    ''' give 0.
    ''' </summary>
    Function convMSGID(ByVal m As msg, ByVal aTYP As AudioType) As Byte()

        Dim res As UShort

        If m.enable = True Then

            If (aTYP = AudioType.msg_best_gong1 Or aTYP = AudioType.msg_best_gong2) Then

                res = get_repo_entry(RepoType.slu, m.msgfile)

            ElseIf aTYP = AudioType.msg_BEST Then

                res = get_repo_entry(RepoType.zac, m.msgfile)

            End If

        Else

            res = 0

        End If

        Return BitConverter.GetBytes(CType(res, UShort))

    End Function

    ''' <summary>
    ''' The gong kinds map to fixed IDs 0 and 1, the message kind to its repository index, and
    ''' everything else to 0.
    ''' </summary>
    Function convID(ByVal n As String, ByVal aTYP As AudioType) As Integer

        Select Case aTYP
            Case AudioType.msg_best_gong1
                Return 0
            Case AudioType.msg_best_gong2
                Return 1
            Case AudioType.micman
                Return 0
            Case AudioType.msg_BEST
                Return get_repo_entry(RepoType.zac, n)
            Case Else
                Return 0
        End Select

    End Function

#End Region

#Region "convPE"

    ''' <summary>
    ''' Payload layout: three 4-byte audio entries (12), EQ (4), play mode (1) and 2 reserved bytes,
    ''' 19 in total, so the 20th byte stays zero.
    ''' </summary>
    Function convSOUNDPACK(ByVal myEXPACK As soundPak) As Byte()

        Dim myPAYLOAD(lenPAYLOAD - 1) As Byte

        Dim AU0() As Byte
        Dim AU1() As Byte
        Dim AU2() As Byte

        Dim EQ() As Byte
        Dim PMOD As Byte

        '******************************* subrecord audioinfo

        AU0 = convAUDIOINFO(myEXPACK.seq(0))
        AU1 = convAUDIOINFO(myEXPACK.seq(1))
        AU2 = convAUDIOINFO(myEXPACK.seq(2))

        EQ = convEQUALIZER(myEXPACK)

        PMOD = convPLAYMODE(myEXPACK.playmode)

        Dim idx As Integer
        idx = 0

        PackBytes(myPAYLOAD, AU0, idx)

        PackBytes(myPAYLOAD, AU1, idx)

        PackBytes(myPAYLOAD, AU2, idx)

        PackBytes(myPAYLOAD, EQ, idx)

        PackBytes(myPAYLOAD, PMOD, idx)

        PackBytes(myPAYLOAD, xRFUx(2), idx)

        Return myPAYLOAD

    End Function

#End Region


#Region "RFU"
    ''' <summary>
    ''' Returns l zero bytes for reserved positions; l = 0 gives an empty array.
    ''' </summary>
    Function xRFUx(ByVal l As Integer) As Byte()

        Dim xRFU(l - 1) As Byte
        Return xRFU

    End Function

#End Region
    ''' <summary>
    ''' A new record gets the table count before it is added, so the first record is ID 0, the
    ''' second ID 1. An existing record reuses its first position, so identical actions share one
    ''' ID. CShort fails past 32767 rows.
    ''' </summary>
    Function setEP_ID(ByVal bPE() As Byte) As Byte()                                       ' cerca in table; se non trovato lo appende

        Dim EXISTS As Boolean
        Dim EPBYTIND(1) As Byte

        EXISTS = checkEXIST(tablePE, bPE)

        If EXISTS = False Then

            EPBYTIND = convNUM(CShort(tablePE.Count))

            tablePE.Add(bPE)

        Else

            EPBYTIND = convNUM(CShort(get_existing_ep_id(bPE)))

        End If

        Return EPBYTIND

    End Function

    ''' <summary>
    ''' An all-zero address map (no destination) gets the ID FF FF and is never added to the table.
    ''' </summary>
    Function setDT_ID(ByVal bADDR() As Byte) As Byte()                                       ' cerca in table; se non trovato lo appende

        Dim EXISTS As Boolean
        Dim DTBYTIND(1) As Byte


        If isZero(bADDR, 0, 15) Then
            Dim ans(1) As Byte
            ans(0) = &HFF
            ans(1) = &HFF
            Return ans
        End If

        ' Presence is checked on the whole row through TSTeq, but the index lookup after it
        ' compares only the address bitmap.
        EXISTS = checkEXIST(tableADDR, bADDR)

        If EXISTS = False Then

            DTBYTIND = convNUM(CShort(tableADDR.Count))

            tableADDR.Add(bADDR)

        Else

            DTBYTIND = convNUM(CShort(getEXDID(bADDR)))

        End If

        Return DTBYTIND

    End Function

    ''' <summary>
    ''' Returns True when every byte from startIND to stopINd inclusive is zero; at least the first
    ''' index is always read.
    ''' </summary>
    Function isZero(ByVal obj() As Byte, ByVal startIND As Integer, ByVal stopINd As Integer) As Boolean

        Dim i As Integer = startIND

        Do

            If obj(i) <> 0 Then Return False

            i = i + 1

        Loop While i <= stopINd

        Return True

    End Function

    ''' <summary>
    ''' Stops at the first row for which TSTeq reports a match.
    ''' </summary>
    Function checkEXIST(ByVal table As List(Of Byte()), ByVal item() As Byte)

        Dim EXISTS As Boolean

        EXISTS = False

        For Each itb In table

            If TSTeq(itb, item) = True Then

                EXISTS = True

                Exit For

            End If

        Next

        Return EXISTS

    End Function

    ''' <summary>
    ''' Builds a 4-byte field: bytes 2–3 hold the ID of GPI 0's action and bytes 0–1 hold GPI 1's,
    ''' each low byte first. A GPI with no destination gets FF FF. An action not found in tablePE
    ''' gives n = -1, whose low two bytes are also FF FF.
    ''' </summary>
    Function conv2GPIP(ByVal pe0 As execPack, ByVal pe1 As execPack) As Byte() 'crea campo gpip di 4 byte per matrice di eventi
        Dim retval(3) As Byte
        retval(0) = 0
        retval(1) = 0
        retval(2) = 0
        retval(3) = 0

        If pe0.destination IsNot Nothing Then ' GPI 0

            ' The action is compiled again and looked up by content, so it must already be in
            ' tablePE through setEP_ID for a real ID to come back.
            Dim b() As Byte = compilePE(pe0)
            Dim n As Integer = get_existing_ep_id(b)
            retval(3) = BitConverter.GetBytes(n)(1)
            retval(2) = BitConverter.GetBytes(n)(0)

        Else

            retval(3) = &HFF
            retval(2) = &HFF

        End If

        If pe1.destination IsNot Nothing Then ' GPI 1

            Dim b() As Byte = compilePE(pe1)
            Dim n As Integer = get_existing_ep_id(b)
            retval(1) = BitConverter.GetBytes(n)(1)
            retval(0) = BitConverter.GetBytes(n)(0)

        Else

            retval(1) = &HFF
            retval(0) = &HFF

        End If

        Return retval

    End Function

    ''' <summary>
    ''' GPI 0 uses bits 0–2 and GPI 1 bits 4–6 (enable, low trigger, momentary). For example, GPI 0
    ''' enabled with low trigger and GPI 1 momentary give 0x03 + 0x40 = 0x43.
    ''' </summary>
    Function conv2GPIC(ByVal g0 As gpiconf, ByVal g1 As gpiconf) As Byte

        Dim bit As Byte = 0

        If g0.ENABLE = GPIEN.Enabled Then bit = bit + &H1
        If g0.TRIGGER = GPITRIG.Low Then bit = bit + &H2
        If g0.MODE = GPIMODE.Momentary Then bit = bit + &H4

        If g1.ENABLE = GPIEN.Enabled Then bit = bit + &H10
        If g1.TRIGGER = GPITRIG.Low Then bit = bit + &H20
        If g1.MODE = GPIMODE.Momentary Then bit = bit + &H40

        Return bit

    End Function

    ''' <summary>
    ''' Message 0 enable sets bit 0 and message 1 enable sets bit 4; with no arguments the result is
    ''' 0.
    ''' </summary>
    Function conv2MSGC(Optional ByVal m0en As Boolean = False, Optional ByVal m1en As Boolean = False) As Byte

        Dim bit As Byte = 0

        If m0en = True Then bit = bit + &H1
        If m1en = True Then bit = bit + &H10

        Return bit

    End Function

    ''' <summary>
    ''' One enable bit each, bits 0 to 3, for the four manual messages.
    ''' </summary>
    Function conv2MANUALMSG(ByVal ev6z_mg0 As gpiconf, ByVal ev6z_mg1 As gpiconf, ByVal mzab_mg0 As gpiconf, ByVal mzab_mg1 As gpiconf) As Byte

        Dim bit As Byte = 0

        If ev6z_mg0.ENABLE = GPIEN.Enabled Then bit = bit + &H1
        If ev6z_mg1.ENABLE = GPIEN.Enabled Then bit = bit + &H2

        If mzab_mg0.ENABLE = GPIEN.Enabled Then bit = bit + &H4 'ZAC AB MSG 0
        If mzab_mg1.ENABLE = GPIEN.Enabled Then bit = bit + &H8 'ZAC AB MSG 1

        Return bit

    End Function

    ''' <summary>
    ''' Joins the second and third ":" fields as hex digits, so "x:1:3" gives 0x13 = 19; results
    ''' above 255 fail the conversion to Byte.
    ''' </summary>
    Function convZAC_SLU_BUSID(ByVal address As String) As Byte

        Dim prefix, digits As String
        Dim value As Byte

        prefix = address.Split(":")(1)
        digits = address.Split(":")(2)

        value = Val("&H" & prefix & digits)

        Return value

    End Function

    ''' <summary>
    ''' Not a CRC: adds every byte of every file directly in the folder into a 64-bit sum and
    ''' returns its low 4 bytes. A missing folder is created first, so an empty or new folder yields
    ''' zero.
    ''' </summary>
    Function calculate_folder_crc32(ByVal path As String) As Byte()

        Dim fileList As String()
        Dim accumulator As ULong = 0
        Dim flBytes() As Byte
        Dim result() As Byte

        If Not Directory.Exists(path) Then
            Directory.CreateDirectory(path)
        End If

        fileList = Directory.GetFiles(path)

        For Each f In fileList

            flBytes = File.ReadAllBytes(f)
            Dim ind As Integer = 0

            For Each b In flBytes

                accumulator += b

            Next

        Next

        result = New Byte(3) {}
        Array.Copy(BitConverter.GetBytes(accumulator), result, 4)

        Return result

    End Function

    Function convCRCL() As Byte()

        Dim accumulator As ULong = 0
        Dim flBytes() As Byte
        Dim result() As Byte

        ' Adds up the 32-bit value stored at bytes 4–7 of each .slu file in the repository folder;
        ' the result keeps only the low 4 bytes of the sum.
        For Each fi As FileInfo In repoSLUInfo.GetFiles("*.slu")

            Dim sluPath As String = fi.FullName
            Dim sluSTR As FileStream = File.OpenRead(sluPath)

            flBytes = New Byte(3) {}
            sluSTR.Position = 4
            sluSTR.Read(flBytes, 0, 4)
            sluSTR.Close()

            accumulator = accumulator + BitConverter.ToUInt32(flBytes, 0)

        Next

        result = New Byte(3) {}
        Array.Copy(BitConverter.GetBytes(accumulator), result, 4)

        Return result

    End Function

    ''' <summary>
    ''' Disabled messages get a zero checksum without touching the disk. Otherwise the repository
    ''' entry names a .slu or .zac file in the repository folder. Message files of the .zac kind are
    ''' summed over their first 256 bytes only, and .slu files over their whole length.
    ''' </summary>
    Function calculate_crc(ByVal sel_msg As msg, ByVal repo_type As RepoType) As tCRC

        Dim msg_name As String = sel_msg.msgfile
        Dim file_path As String = ""
        Dim msg_crc As tCRC
        Dim fi As FileInfo

        If Not sel_msg.enable Then

            msg_crc = New tCRC()
            Dim b(1) As Byte
            b(0) = 0
            b(1) = 0
            msg_crc.bytes = b
            msg_crc.value = CULng(0)

            Return msg_crc
        End If

        If repo_type = RepoType.slu Then

            file_path = get_repo_entry(repo_type, msg_name)
            file_path = IO.Path.Combine(repoSLUInfo.FullName, file_path + ".slu")

        ElseIf repo_type = RepoType.zac Then

            file_path = get_repo_entry(repo_type, msg_name)
            file_path = IO.Path.Combine(repoSLUInfo.FullName, file_path + ".zac")

        End If

        fi = New FileInfo(file_path)

        If repo_type = RepoType.zac Then
            Return calculate_file_256crc(fi)
        End If

        Return calculate_file_crc(fi)

    End Function

    ''' <summary>
    ''' Sums every byte of the file into a 64-bit value and keeps its low two bytes, low byte first:
    ''' bytes FF and 02 sum to 257, stored as 01 01.
    ''' </summary>
    Function calculate_file_crc(ByVal fI As FileInfo) As tCRC

        Dim retval As New tCRC

        retval.value = CULng(0)

        Dim b(1) As Byte
        b(0) = 0
        b(1) = 0

        retval.bytes = b

        Dim myStream As Stream = fI.OpenRead

        For i As Integer = 1 To fI.Length

            retval.value = retval.value + myStream.ReadByte

        Next

        myStream.Close()

        System.Buffer.BlockCopy(BitConverter.GetBytes(retval.value), 0, retval.bytes, 0, 2)


        Return retval

    End Function

    ''' <summary>
    ''' Same as calculate_file_crc but reads at most the first 256 bytes; shorter files are summed
    ''' whole.
    ''' </summary>
    Function calculate_file_256crc(ByVal fI As FileInfo) As tCRC

        Dim retval As New tCRC

        retval.value = CULng(0)

        Dim b(1) As Byte
        b(0) = 0
        b(1) = 0

        retval.bytes = b

        Dim myStream As Stream = fI.OpenRead

        Dim lastByte As Integer = 256

        If fI.Length < 256 Then lastByte = fI.Length

        For i = 1 To lastByte

            retval.value = retval.value + myStream.ReadByte

        Next

        myStream.Close()

        System.Buffer.BlockCopy(BitConverter.GetBytes(retval.value), 0, retval.bytes, 0, 2)


        Return retval

    End Function

End Module
