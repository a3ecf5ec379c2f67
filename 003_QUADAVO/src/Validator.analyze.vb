Imports System.IO
Imports BEST_LIB
Imports BEST_LIB.exec_pack
Imports BEST_LIB.Funzioni
Imports BEST_LIB.Funzioni.ProjMan
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Strutture

Partial Public Module Validator

    ''' <summary>
    ''' Controlla, prima della compilazione, gli stati del progetto che il compilatore non sa
    ''' tradurre in tabelle (eccezione o righe sbagliate). Ogni problema aggiunge una riga al
    ''' report, e un report non vuoto fa fallire il controllo (CheckReport.result).
    ''' </summary>
    Public Function analyze() As CheckReport
        Dim chr As New CheckReport
        Dim sl As slu.tSLU = ProjMan.slu
        ' Come analyzeMANUALMSG: con una GPI di zona abilitata ogni ZAC prende quella GPI e il
        ' messaggio di zona della SLU al posto dei suoi.
        Dim zone0 As Boolean = sl.mzonegpi1.ENABLE = GPIEN.ENABLE
        Dim zone1 As Boolean = sl.mzonegpi2.ENABLE = GPIEN.ENABLE

        ' analyzeSLU conta i file dell'archivio prima di crearne la cartella.
        If Not repoSLUInfo.Exists Then
            chr.add_to_report(String.Format(GetMess(77), repoSLUInfo.FullName))
        End If

        ' GPI della SLU (analyzeSLU)
        If sl.gpi0.ENABLE Then check_pack(chr, sl.name & " GPI 0", sl.gpi0.exPack, True)
        If sl.gpi1.ENABLE Then check_pack(chr, sl.name & " GPI 1", sl.gpi1.exPack, True)
        If sl.mgpi1.ENABLE Then check_pack(chr, sl.name & " MGPI 1", sl.mgpi1.exPack, True)
        If sl.mgpi2.ENABLE Then check_pack(chr, sl.name & " MGPI 2", sl.mgpi2.exPack, True)
        ' Le GPI di zona vanno all'indirizzo di ogni ZAC, quindi senza destinazione propria.
        If zone0 Then check_pack(chr, sl.name & " MGPI Z1", sl.mzonegpi1.exPack, False)
        If zone1 Then check_pack(chr, sl.name & " MGPI Z2", sl.mzonegpi2.exPack, False)

        ' ZAC della SLU e delle ECU (analyzeZAC)
        For Each z As zac.tZAC In ProjMan.zac_slu
            check_zac(chr, z, sl, zone0, zone1)
        Next
        For Each e As ecu.tECU In ProjMan.ecus
            For Each z As zac.tZAC In e.zacs
                check_zac(chr, z, sl, zone0, zone1)
            Next
        Next

        ' Tastiere (analyzeKBD / convK)
        For Each k As kbd.tKBD In ProjMan.kbds
            ' convK ha 16 byte di configurazione tasti, 2 per tasto.
            If k.keys.Count > 8 Then chr.add_to_report(String.Format(GetMess(75), k.name))

            For i As Integer = 0 To k.keys.Count - 1
                Dim ep As execPack = k.keys(i).exPACK
                ' Solo i tasti che analyzeKBD compila.
                If ep.type = PackType.sound AndAlso convKEYCFG(k.keys(i)) <> KeyOFF Then
                    check_pack(chr, k.name & " - " & GetMess(139) & " " & (i + 1).ToString, ep, True)
                End If
            Next
        Next

        Return chr
    End Function

    ''' <summary>
    ''' Messaggi e GPI di uno ZAC come li compilano analyzeMANUALMSG e analyzeZAC: le GPI proprie
    ''' contano solo se nessuna GPI di zona è abilitata.
    ''' </summary>
    Private Sub check_zac(ByRef chr As CheckReport, ByVal z As zac.tZAC, ByVal sl As slu.tSLU, ByVal zone0 As Boolean, ByVal zone1 As Boolean)
        Dim m0 As msg = z.msg_0
        Dim m1 As msg = z.msg_1

        If zone0 Then m0 = sl.mmsg_zone1
        If zone1 Then m1 = sl.mmsg_zone2

        check_msg(chr, z.name & " MSG 0", m0)
        check_msg(chr, z.name & " MSG 1", m1)

        If Not (zone0 Or zone1) Then
            If z.gpi_0.ENABLE Then check_pack(chr, z.name & " GPI 0", z.gpi_0.exPack, True)
            If z.gpi_1.ENABLE Then check_pack(chr, z.name & " GPI 1", z.gpi_1.exPack, True)
        End If
    End Sub

    ''' <summary>
    ''' Un messaggio abilitato deve stare nell'archivio ZAC con il suo file NNN.zac, che
    ''' calculate_crc apre.
    ''' </summary>
    Private Sub check_msg(ByRef chr As CheckReport, ByVal where As String, ByVal m As msg)
        If Not m.enable Then Exit Sub

        Dim id As String = ""
        If Not String.IsNullOrEmpty(m.msgfile) Then id = get_repo_entry(RepoType.zac, m.msgfile)

        If id = "" OrElse Not File.Exists(Path.Combine(repoSLUInfo.FullName, id & ".zac")) Then
            chr.add_to_report(String.Format(GetMess(445), where, m.msgfile))
        End If
    End Sub

    ''' <summary>
    ''' Un pacchetto compilato (compilePE) deve essere sonoro con la sequenza di 3 audio, e i
    ''' messaggi della sequenza devono stare nell'archivio ZAC (convID). Con withDest la
    ''' destinazione non può essere vuota né espandersi in nessun indirizzo (convADDR).
    ''' </summary>
    Private Sub check_pack(ByRef chr As CheckReport, ByVal where As String, ByVal ep As execPack, ByVal withDest As Boolean)
        If withDest Then
            If String.IsNullOrEmpty(ep.destination) Then
                chr.add_to_report(String.Format(GetMess(446), where))
            ElseIf expand_address_group(ep.destination).Count = 0 Then
                chr.add_to_report(String.Format(GetMess(74), where, ep.destination))
            End If
        End If

        Dim snd As soundPak = Nothing
        If ep.type = PackType.sound AndAlso ep.payload IsNot Nothing Then snd = CType(ep.payload, soundPak)

        If snd.seq Is Nothing OrElse snd.seq.Length < 3 Then
            chr.add_to_report(String.Format(GetMess(447), where))
            Exit Sub
        End If

        For Each a As audioInfo In snd.seq
            If a.type = AudioType.msg_BEST AndAlso (String.IsNullOrEmpty(a.info) OrElse get_repo_entry(RepoType.zac, a.info) = "") Then
                chr.add_to_report(String.Format(GetMess(445), where, a.info))
            End If
        Next
    End Sub

End Module
