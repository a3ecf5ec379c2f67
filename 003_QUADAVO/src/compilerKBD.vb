Module compilerKBD
    ''' <summary>
    '''     ANALISI TASTIERE: per ogni tastiera gli eventi dei tasti (righe SRC, PE, ADDR) e la
    '''     riga della tabella KBD
    ''' </summary>
    ''' <remarks>
    '''     Come per le GPI in analyzeSLU, un tasto dà un evento solo se ha un pacchetto sonoro il
    '''     cui primo audio ha tipo minore di 7 e se convKEYCFG non lo spegne (&amp;HFF: destinazione
    '''     vuota o modo diverso da PTT/ONOFF). L'evento ha sorgente busMIC, l'indirizzo bus/id della
    '''     tastiera e il numero del tasto da 0.
    ''' </remarks>
    Public Sub analyzeKBD(ByVal kbds As IEnumerable, ByVal bIMP As Byte)
        Dim ppyload() As Byte = {0, 0}

        For Each k As BEST_LIB.kbd.tKBD In kbds
            Dim kbus As Byte = convKBD_BUSID(k.bus, k.id)

            For i As Integer = 0 To k.keys.Count - 1
                Dim ep As BEST_LIB.exec_pack.execPack = k.keys(i).exPACK

                If ep.type = BEST_LIB.BEST_H.PackType.sound AndAlso convKEYCFG(k.keys(i)) <> KeyOFF Then
                    If CType(ep.payload, BEST_LIB.exec_pack.soundPak).seq(0).type < 7 Then
                        Dim intb() As Byte = setEP_ID(compilePE(ep))
                        Dim payloadDT() As Byte = setDT_ID(compileADDR(ep.destination))
                        Dim evCode As Byte = setOPT_EV(ep)

                        compileEVENT(bIMP, SOURCE_TYPE.busMIC, kbus, CByte(i), evCode, intb, payloadDT, ppyload)
                    End If
                End If
            Next

            convKBD(k)
        Next
    End Sub

    ''' <summary>
    '''     COMPILA TABELLA KEYBOARD
    ''' </summary>
    ''' <param name="KBD">keyboard</param>
    ''' <remarks></remarks>
    Public Sub convKBD(ByVal KBD As BEST_LIB.kbd.tKBD)
        Dim arr As Byte() = convK(KBD)

        tableKBD = ArrayConcat(tableKBD, arr)
    End Sub

    Public Function convKBD_BUSID(ByVal b As String, ByVal i As String) As Byte
        ' Bus must be 0 or 1 and id 0-127 so the sum fits in one byte; e.g. bus 1, id 5 gives 128
        ' + 5 = 133 (&H85).
        convKBD_BUSID = CByte(b) * 128 + CByte(i)  '1(+bus)XXXXXXX(id) BUS(1=TAST_BUS,0=IN),ID(1-127)
    End Function

    Public Function getKBDTYPE(ByVal kTYPE As BEST_LIB.BEST_H.KbdType) As Byte
        '0-10=MONO_HH,1-00=MONO_CORNET,0-01=MONO_EV8,0-01=STEREO,0-01=MULTIKEY
        Select Case kTYPE
            Case BEST_LIB.BEST_H.KbdType.MONO_EV8
                Return &H3
            Case BEST_LIB.BEST_H.KbdType.MULTIKEY
                Return &H1
            Case BEST_LIB.BEST_H.KbdType.MONO_CORNET
                Return &H2
            Case BEST_LIB.BEST_H.KbdType.STEREO
                Return &H1
            Case BEST_LIB.BEST_H.KbdType.DIVERSAVOCE
                Return &H1
            Case Else
                Return &HFF
        End Select
    End Function

    Public Function convK(ByVal k As BEST_LIB.kbd.tKBD) As Byte()
        '  '1 ROW x 32 Byte
        'Key_BusID,1-KEYS,!HF
        'KBD_TYPE,B0
        '8chars NAME
        'KeyMode1.......Key1.....KeyModeN.....KeyN

        Dim KBDRow(0 To 31) As Byte
        Dim keyCFG(0 To 15) As Byte
        Dim key As Byte = convKBD_BUSID(k.bus, k.id)
        Dim name As Byte() = compilerLIB.convNAME(k.name)
        Dim type As Byte()
        Dim temp As Byte

        ReDim type(0 To (2 * k.keys.Count - 1))

        temp = getKBDTYPE(k.type)
        ' Bit 4 marks the microphone on top of the type code; e.g. MONO_EV8 with microphone gives
        ' &H13.
        If k.checkMIC Then temp += &H10
        type = convKEYCONF(k.keys)

        Dim c = 0
        PackBytes(keyCFG, type, c)
        c = 0
        PackBytes(KBDRow, key, c)
        PackBytes(KBDRow, temp, c)
        PackBytes(KBDRow, name, c)
        PackBytes(KBDRow, keyCFG, c)

        convK = KBDRow
    End Function

    Public Function convKEYCONF(ByVal kKS As List(Of BEST_LIB.kbd.tKey)) As Byte()
        Dim kCFG(2 * kKS.Count - 1) As Byte
        For i = 0 To kKS.Count - 1

            ' Only the even byte of each key pair is set and the odd byte stays 0; with no keys
            ' the array is empty.
            kCFG(2 * i) = convKEYCFG(kKS(i))
        Next
        convKEYCONF = kCFG
    End Function

    Public Function convKEYCFG(ByVal k As BEST_LIB.kbd.tKey) As Byte
        '7:N.C
        '6:EX_TIPO=BFM/PTT --> N.C
        '4,5,:EX_CODICE=1(PTT)/3(HF?)
        '0,3: EX_DESTINO=0-16
        Dim KCFG As Byte

        ' An empty destination gives &HFF whatever the mode, and any mode other than PTT or ONOFF
        ' also gives &HFF.
        If String.IsNullOrEmpty(k.exPACK.destination) Then
            KCFG = &HFF
        ElseIf k.exPACK.ex_mode = "PTT" Then
            KCFG = &H1
        ElseIf k.exPACK.ex_mode = "ONOFF" Then
            KCFG = &H2
        Else
            KCFG = &HFF
        End If
        convKEYCFG = KCFG

    End Function

End Module
