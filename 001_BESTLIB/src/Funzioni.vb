Imports System.IO
Imports System.Text
Imports System.Globalization
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Strutture
Imports BEST_LIB.exec_pack

''' <summary>
''' Funzioni comuni: testi dei messaggi, cartelle del progetto aperto, USB, password e
''' piccole conversioni. Il progetto aperto sta in ProjMan (ProjMan.vb).
''' </summary>
Partial Public Module Funzioni

#Region "MESSAGGI E LINGUA"
    Public Enum LanguageType
        Italian_language
        English_language
        French_language
        German_language
    End Enum

    ''' <summary>
    ''' Indici di GetMess usati per nome (ECU_PAN). ECU_I_DEL e DEL_LAST_ECU usano due indici
    ''' liberi accanto a DEL_SLOTS.
    ''' </summary>
    Public Enum Cod_Mss
        CANCELLA = 48
        MODIFICA = 106
        SLOT_VUOTO = 212
        DEL_SLOTS = 282
        ECU_I_DEL = 284
        DEL_LAST_ECU = 285
        ARMA_MML = 373
        ERRORE = 374
        ARMA_SEM_MML = 375
        ERRORE_SEM_MML = 376
    End Enum

    ''' <summary>
    ''' Testi letti da ReadMessageFile: la riga n del file e' il messaggio n.
    ''' </summary>
    Private messages As String() = New String() {}

    ''' <summary>
    ''' Testo del messaggio id; "" prima che un file sia letto e per un id che il file non ha.
    ''' </summary>
    Public Function GetMess(ByVal id As Integer) As String
        If id < 0 Or id >= messages.Length Then Return ""
        Return messages(id)
    End Function

    ''' <summary>
    ''' Legge il file dei messaggi (UTF-8, un messaggio per riga, riga 0 = messaggio 0). False se
    ''' il file non si puo' leggere; i testi gia' letti restano.
    ''' </summary>
    Public Function ReadMessageFile(ByVal fileName As String) As Boolean
        Try
            messages = File.ReadAllLines(fileName, Encoding.UTF8)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lingua della UI corrente: inglese, francese, tedesco, altrimenti italiano.
    ''' </summary>
    Public Sub ReadCurrentLanguage(ByRef lang As LanguageType)
        Select Case CultureInfo.CurrentUICulture.TwoLetterISOLanguageName
            Case "en"
                lang = LanguageType.English_language
            Case "fr"
                lang = LanguageType.French_language
            Case "de"
                lang = LanguageType.German_language
            Case Else
                lang = LanguageType.Italian_language
        End Select
    End Sub
#End Region

#Region "PROGETTO E DISPOSITIVO"
    'cartelle del progetto aperto (impostate da ProjMan)
    Public projectDIR As DirectoryInfo
    Public projectFILE As FileInfo
    Public binDIR As DirectoryInfo
    Public tmpDIR As DirectoryInfo
    Public optDIR As DirectoryInfo
    ''' <summary>
    ''' Cartella dei messaggi (NNN.slu, NNN.zac, msg_slu.conf, msg_zac.conf). Il nome finisce con
    ''' il separatore, perche' i chiamanti vi attaccano sia "\file" sia "file".
    ''' </summary>
    Public repoSLUInfo As DirectoryInfo

    Public UsbManager As USB_IO
    Public serialID As String = ""
    Public myLev As Integer = 0
    Public totPEID As Integer = 0

    'nomi dei dispositivi
    Public labelSLU As String = "SLU"
    Public labelECU As String = "ECU"
    Public labelZAC As String = "ZAC"
    Public labelZACA As String = "ZAC A"
    Public labelZACAB As String = "ZAC AB"
    Public labelMML As String = "MML"
    Public labelMIU As String = "MIU"
    Public labelSAC As String = "SAC"
    Public labelKBD1 As String = "KBD1"
    Public labelKBD6 As String = "KBD6"
    Public labelKBDD As String = "KBDD"
    Public labelKBVVF As String = "KBVVF"
    Public labelKBVVFP As String = "KBVVFP"
    Public labelKBISP1000 As String = "ISP1000"
    Public labelKBATI1000 As String = "ATI1000"

    ''' <summary>
    ''' Numero di serie dello SLU collegato (comando 35, Int32 LE nei primi 4 byte della
    ''' risposta); "" se non c'e' dispositivo o la risposta non e' OK.
    ''' </summary>
    Public Function ask_serial() As String
        If UsbManager Is Nothing Then Return ""
        If UsbManager.send_to_usb(USB_IO.USB_COMMAND_ID.ID_READ_SERIAL) <> USB_LIB.USB_CTL.USB_RX_STATE.RX_OK Then Return ""
        Return BitConverter.ToInt32(UsbManager.usb_rx_data, 0).ToString
    End Function
#End Region

#Region "PASSWORD"
    ''' <summary>
    ''' Codifica della password del progetto come e' scritta in tINFO.pwd: ogni carattere diventa
    ''' quattro cifre esadecimali del suo codice sommato alla posizione. "" resta "".
    ''' </summary>
    Public Function encPWD(ByVal pwd As String) As String
        Dim sb As New StringBuilder
        For i As Integer = 0 To pwd.Length - 1
            sb.Append(Hex((AscW(pwd(i)) + i + 1) And &HFFFF).PadLeft(4, "0"c))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Inverso di encPWD; "-" (nessuna password) e "" danno "".
    ''' </summary>
    Public Function decPWD(ByVal pwd As String) As String
        If pwd Is Nothing OrElse pwd = "-" Then Return ""
        Dim sb As New StringBuilder
        For i As Integer = 0 To pwd.Length \ 4 - 1
            sb.Append(ChrW((Convert.ToInt32(pwd.Substring(4 * i, 4), 16) - i - 1) And &HFFFF))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Una password valida ha esattamente nDigits cifre 0-9.
    ''' </summary>
    Public Function ValidatePWD(ByVal pwd As String, ByVal nDigits As Integer) As Boolean
        Return pwd.Length = nDigits And pwd.All(Function(c) c >= "0"c And c <= "9"c)
    End Function
#End Region

#Region "FILE"
    ''' <summary>
    ''' Copia ricorsiva di src in dst; file e cartelle il cui nome e' in exclude sono saltati.
    ''' </summary>
    Public Sub copy_dir(ByVal src As DirectoryInfo, ByVal dst As DirectoryInfo, ByVal exclude As List(Of String))
        dst.Create()
        For Each f As FileInfo In src.GetFiles()
            If Not exclude.Contains(f.Name) Then f.CopyTo(Path.Combine(dst.FullName, f.Name), True)
        Next
        For Each d As DirectoryInfo In src.GetDirectories()
            If Not exclude.Contains(d.Name) Then copy_dir(d, New DirectoryInfo(Path.Combine(dst.FullName, d.Name)), exclude)
        Next
    End Sub

    ''' <summary>
    ''' Dimensione leggibile: 1536 da' "1.50 KB".
    ''' </summary>
    Public Function FormatBytes(ByVal bytes As Double) As String
        Dim units As String() = {"B", "KB", "MB", "GB", "TB"}
        Dim u As Integer = 0
        While bytes >= 1024 And u < units.Length - 1
            bytes /= 1024
            u += 1
        End While
        Return String.Format(CultureInfo.InvariantCulture, "{0:0.00} {1}", bytes, units(u))
    End Function
#End Region

#Region "SLOT"
    ''' <summary>
    ''' Mette una ZAC nuova nello slot dell'unita' (bus unitBus:slot); isAB sceglie il tipo AB.
    ''' </summary>
    Public Sub addZAC(ByVal slot As Integer, ByVal slots As Hashtable, ByVal unitBus As String, ByVal isAB As Boolean)
        Dim z As New zac.tZAC
        z.bus = unitBus & ":" & slot
        'impostazioni di linea: tutte "usa il default"
        z.settings.delta_load = -1
        z.settings.delta_v = -1
        z.settings.line_fail_threshold = -1
        z.settings.line_test_window = -1
        z.settings.line_v = -1
        If isAB Then
            z.tipo_zac = "AB"
            z.name = labelZACAB & "_" & z.bus
        Else
            z.tipo_zac = "A"
            z.name = labelZACA & "_" & z.bus
        End If
        slots(slot) = z
    End Sub

    ''' <summary>
    ''' Mette una SAC nuova nello slot; la ZAC master e' quella dello slot a sinistra.
    ''' </summary>
    Public Sub addSAC(ByVal slot As Integer, ByVal slots As Hashtable, ByVal unitBus As String)
        Dim s As New sac.tSAC
        s.fakeBus = unitBus & ":" & slot
        s.slotZac = unitBus & ":" & (slot - 1)
        s.name = labelSAC & "_" & s.fakeBus
        slots(slot) = s
    End Sub

    ''' <summary>
    ''' Mette una MML nuova nello slot; la ZAC master e' quella dello slot a sinistra.
    ''' </summary>
    Public Sub addMML(ByVal slot As Integer, ByVal slots As Hashtable, ByVal unitBus As String)
        Dim m As New mml.tMML
        m.fakeBus = unitBus & ":" & slot
        m.slotZac = unitBus & ":" & (slot - 1)
        m.name = labelMML & "_" & m.fakeBus
        slots(slot) = m
    End Sub

    Public Sub addMIU(ByVal slot As Integer, ByVal slots As Hashtable, ByVal unitBus As String)
        Dim m As New miu.tMIU
        m.bus = unitBus & ":" & slot
        m.name = labelMIU & "_" & m.bus
        slots(slot) = m
    End Sub

    ''' <summary>
    ''' Toglie la scheda dello slot; False se lo slot era vuoto.
    ''' </summary>
    Public Function delSLOT(ByVal slot As Integer, ByVal slots As Hashtable) As Boolean
        If Not slots.ContainsKey(slot) Then Return False
        slots.Remove(slot)
        Return True
    End Function
#End Region

#Region "CONVERSIONI"
    ''' <summary>
    ''' Due byte little-endian.
    ''' </summary>
    Public Function convNUM(ByVal n As Short) As Byte()
        Return BitConverter.GetBytes(n)
    End Function

    ''' <summary>
    ''' Data dagli 8 byte scritti da timeMAN.setTIME: sec, min, ora, giorno della settimana,
    ''' giorno, mese, anno (2 byte LE).
    ''' </summary>
    Public Function extractTime(ByVal data As Byte(), ByVal offset As Integer) As DateTime
        Return New DateTime(BitConverter.ToUInt16(data, offset + 6), data(offset + 5), data(offset + 4), data(offset + 2), data(offset + 1), data(offset))
    End Function

    ''' <summary>
    ''' Testo di un tipo di log: il nome del tipo senza "LOG_", con spazi ("ZAC LINE FAIL").
    ''' </summary>
    Public Function log_desc(ByVal t As logs.LogType) As String
        Return t.ToString.Replace("LOG_", "").Replace("_", " ")
    End Function

    ''' <summary>
    ''' Nome mostrato di un AudioType; convert_audio_type_names e' l'inverso.
    ''' </summary>
    Public Function convert_audio_names_type(ByVal t As AudioType) As String
        Select Case t
            Case AudioType.msg_BEST
                Return "MESSAGE"
            Case AudioType.micman
                Return "MICROPHONE"
            Case AudioType.music
                Return "MUSIC"
            Case AudioType.eth
                Return "ETH"
            Case AudioType.msg_best_gong1
                Return "GONG 1"
            Case AudioType.msg_best_gong2
                Return "GONG 2"
            Case AudioType.REC_stop_file_ETH
                Return "ETH FILE"
            Case AudioType.REC_start_LOC
                Return "LOCAL REC"
            Case AudioType.KBD_lock
                Return "KBD LOCK"
            Case AudioType.GPIO_close
                Return "GPIO CLOSE"
            Case AudioType.GPIO_open
                Return "GPIO OPEN"
            Case AudioType.SPEAKER
                Return "SPEAKER"
            Case AudioType.IRTX
                Return "IR TX"
            Case AudioType.PULSANTE
                Return "BUTTON"
            Case Else
                Return "NONE"
        End Select
    End Function

    Public Function convert_audio_type_names(ByVal s As String) As AudioType
        For Each t As AudioType In [Enum].GetValues(GetType(AudioType))
            If convert_audio_names_type(t) = s Then Return t
        Next
        Return AudioType.none
    End Function

    Public Function TSTeq(ByVal ar1 As Array, ByVal ar2 As Array) As Boolean
        If ar1.Length <> ar2.Length Then Return False
        For i As Integer = 0 To ar1.Length - 1
            If ar1(i) <> ar2(i) Then Return False
        Next i
        Return True
    End Function
#End Region

#Region "DESTINAZIONI"
    ''' <summary>
    ''' Zone "x:unita':slot" di una destinazione: una zona da' se stessa, un gruppo utente
    ''' ("G:n") i suoi membri, una tastiera ("K" e uniqueID) il suo gruppo ALL; "F:F:F"
    ''' (selettore) resta com'e'.
    ''' </summary>
    Public Function expand_address_group(ByVal dest As String) As List(Of String)
        Dim res As New List(Of String)
        Dim g As grp.tGRP
        If dest.StartsWith("G") Then
            g = ProjMan.get_user_group(dest)
        ElseIf dest.StartsWith("K") Then
            g = ProjMan.get_allkey_group(CLng(dest.Substring(1)))
        Else
            res.Add(dest)
            Return res
        End If
        If g.members IsNot Nothing Then
            For Each m As String In g.members
                For Each z As String In expand_address_group(m)
                    If Not res.Contains(z) Then res.Add(z)
                Next
            Next
        End If
        Return res
    End Function

    ''' <summary>
    ''' Le ZAC di una destinazione.
    ''' </summary>
    Public Function expand_object_group(ByVal dest As String) As IEnumerable(Of zac.tZAC)
        Dim res As New List(Of zac.tZAC)
        For Each z As String In expand_address_group(dest)
            Dim c As Object = ProjMan.find_card(z)
            If TypeOf c Is zac.tZAC Then res.Add(c)
        Next
        Return res
    End Function

    ''' <summary>
    ''' Nome mostrato di una destinazione: zona, gruppo, tastiera o selettore; altrimenti
    ''' l'indirizzo stesso.
    ''' </summary>
    Public Function get_destination_name(ByVal dest As String) As String
        If dest = "F:F:F" Then Return "DIALER"
        If dest = "" Then Return ""
        If dest.StartsWith("G") Then
            Dim g As grp.tGRP = ProjMan.get_user_group(dest)
            If g.name IsNot Nothing Then Return g.name
        ElseIf dest.StartsWith("K") And IsNumeric(dest.Substring(1)) Then
            Dim k As kbd.tKBD = ProjMan.get_kbd(CLng(dest.Substring(1)))
            If k.name IsNot Nothing Then Return k.name
        Else
            Dim c As Object = ProjMan.find_card(dest)
            If c IsNot Nothing Then Return c.name
        End If
        Return dest
    End Function

    ''' <summary>
    ''' Id ("007") del messaggio nel repository del progetto; "" se non c'e'.
    ''' </summary>
    Public Function get_repo_entry(ByVal t As RepoType, ByVal mnemokey As String) As String
        Return ProjMan.get_repo(t).seek_id_by_mnemokey(mnemokey)
    End Function

    ''' <summary>
    ''' Chi usa il messaggio mnemokey: tasti, suoni ALL, GPI abilitati e messaggi di SLU, ZAC e
    ''' MIU. isUsed blocca la cancellazione, text elenca gli utilizzatori.
    ''' </summary>
    Public Function get_wav_utilization(ByVal mnemokey As String) As UsedDestinations
        Dim u As New UsedDestinations
        u.new_analysis()
        For Each k As kbd.tKBD In ProjMan.kbds
            For i As Integer = 0 To k.keys.Count - 1
                If pack_uses(k.keys(i).exPACK, mnemokey) Then u.add_verbose(k.name & " - " & GetMess(139) & " " & (i + 1))
            Next
            If k.allChime And k.allChimeName = mnemokey Then u.add_verbose(k.name & " - ALL")
        Next
        Dim s As slu.tSLU = ProjMan.slu
        gpi_uses(u, s.name & " GPI 1", s.gpi0, mnemokey)
        gpi_uses(u, s.name & " GPI 2", s.gpi1, mnemokey)
        gpi_uses(u, s.name & " MGPI 1", s.mgpi1, mnemokey)
        gpi_uses(u, s.name & " MGPI 2", s.mgpi2, mnemokey)
        gpi_uses(u, s.name & " MZONEGPI 1", s.mzonegpi1, mnemokey)
        gpi_uses(u, s.name & " MZONEGPI 2", s.mzonegpi2, mnemokey)
        If s.mmsg_zone1.msgfile = mnemokey Or s.mmsg_zone2.msgfile = mnemokey Then u.add_verbose(s.name)
        For Each z As zac.tZAC In ProjMan.all_zacs
            If z.msg_0.msgfile = mnemokey Or z.msg_1.msgfile = mnemokey Or z.mmsg_0.msgfile = mnemokey Or z.mmsg_1.msgfile = mnemokey Then u.add_verbose(z.name)
            gpi_uses(u, z.name & " GPI 1", z.gpi_0, mnemokey)
            gpi_uses(u, z.name & " GPI 2", z.gpi_1, mnemokey)
            gpi_uses(u, z.name & " MGPI 1", z.mgpi_0, mnemokey)
            gpi_uses(u, z.name & " MGPI 2", z.mgpi_1, mnemokey)
        Next
        For Each m As miu.tMIU In ProjMan.miu
            Dim gp As gpiconf() = {m.gpi_1, m.gpi_2, m.gpi_3, m.gpi_4, m.gpi_5, m.gpi_6, m.gpi_7, m.gpi_8}
            For i As Integer = 0 To gp.Length - 1
                gpi_uses(u, m.name & " GPI " & (i + 1), gp(i), mnemokey)
            Next
        Next
        u.update_used(u.text <> "")
        Return u
    End Function

    Private Sub gpi_uses(ByRef u As UsedDestinations, ByVal who As String, ByVal g As gpiconf, ByVal mnemokey As String)
        If g.ENABLE = GPIEN.ENABLED AndAlso pack_uses(g.exPack, mnemokey) Then u.add_verbose(who)
    End Sub

    ''' <summary>
    ''' True se la sequenza audio del pacchetto nomina il messaggio.
    ''' </summary>
    Private Function pack_uses(ByVal p As execPack, ByVal mnemokey As String) As Boolean
        If p.type <> PackType.SOUND_PACKET OrElse p.payload Is Nothing Then Return False
        Dim s As soundPak = p.payload
        If s.seq Is Nothing Then Return False
        For Each a As audioInfo In s.seq
            If a.info = mnemokey Then Return True
        Next
        Return False
    End Function
#End Region

End Module
