Imports System.IO
Imports System.Xml
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Strutture
Imports BEST_LIB.slu
Imports BEST_LIB.ecu
Imports BEST_LIB.kbd
Imports BEST_LIB.zac
Imports BEST_LIB.sac
Imports BEST_LIB.mml
Imports BEST_LIB.miu
Imports BEST_LIB.grp
Imports BEST_LIB.info
Imports BEST_LIB.sd
Imports BEST_LIB.sel
Imports BEST_LIB.exec_pack

Partial Public Module Funzioni

    ''' <summary>
    ''' Il progetto aperto: SLU (con le tastiere), ECU, repository dei messaggi, rubrica DAB,
    ''' gruppi, chiavi software, password e informazioni. Chi legge riceve una copia; update_*
    ''' salva una copia di quello che riceve e restore_* ridà una copia di quello salvato, cosi'
    ''' le tabelle (slot, tasti) modificate da un editor non toccano il progetto fino al salvataggio.
    ''' Il file del progetto (Project.bpp) e' XML sotto BPAUDIOPROJ.
    ''' </summary>
    Public Class ProjMan

        Private Shared mySLU As tSLU
        Private Shared myECUS As List(Of tECU)
        Private Shared mySD As SdCardStorage
        Private Shared myDAB As EntryTable
        Private Shared myGRPS As List(Of tGRP)
        Private Shared myALLGRPS As Dictionary(Of Long, tGRP)
        Private Shared mySWKEYS As Dictionary(Of String, Boolean)
        Private Shared myINFO As tINFO
        'password utente 2 e 3 dello SLU (4 cifre)
        Public Shared pwd_2 As String
        Public Shared pwd_3 As String

        Shared Sub New()
            pre_init()
        End Sub

#Region "PROGETTO"
        ''' <summary>
        ''' Progetto vuoto: SLU su DEFAULT_SLU_ADDRESS senza schede e tastiere, nessuna ECU,
        ''' repository vuoti, 1000 voci DAB libere. Le cartelle non cambiano.
        ''' </summary>
        Public Shared Sub pre_init()
            mySLU = copy_slu(New tSLU(DEFAULT_SLU_ADDRESS))
            myECUS = New List(Of tECU)
            mySD = New SdCardStorage
            mySD.init()
            myDAB = New EntryTable
            myDAB.Initialize()
            myGRPS = New List(Of tGRP)
            myALLGRPS = New Dictionary(Of Long, tGRP)
            mySWKEYS = New Dictionary(Of String, Boolean)
            For Each k As String In {"ZAC_MSG", "REC_KBD", "VIRTUAL_KBD"}
                mySWKEYS.Add(k, False)
            Next
            myINFO = New tINFO
            pwd_2 = "0"
            pwd_3 = "0"
        End Sub

        ''' <summary>
        ''' Nuovo progetto vuoto in DOC_PATH\EV1000\Projects\&lt;projname&gt;, salvato subito in
        ''' Project.bpp.
        ''' </summary>
        Public Shared Sub setup_project(ByVal i As tINFO)
            pre_init()
            myINFO = i
            set_folders(New FileInfo(Path.Combine(DOC_PATH, "EV1000", "Projects", i.projname, "Project.bpp")))
            save_project(projectFILE.FullName)
        End Sub

        ''' <summary>
        ''' Carica il file nel progetto e ne prende le cartelle.
        ''' </summary>
        Public Shared Sub open_project(ByVal file As FileInfo)
            Dim root As XmlElement = open_raw_project(file.FullName)("BPAUDIOPROJ")
            pre_init()
            load_info(root("Informations"))
            mySLU = New tSLU(DEFAULT_SLU_ADDRESS)
            mySLU.load_xml(root("SLU"))
            For Each n As XmlNode In root("ECUS").ChildNodes
                myECUS.Add(load_ecu(n))
            Next
            mySD.load_xml(root)
            myDAB.load_xml(root("DAB"))
            For Each n As XmlNode In root("GROUPS").ChildNodes
                myGRPS.Add(load_grp(n))
            Next
            For Each n As XmlNode In root("ALLKEY_GROUPS").ChildNodes
                myALLGRPS.Add(CLng(n.Name.Substring(1)), load_grp(n))
            Next
            For Each n As XmlNode In root("SWKEYS").ChildNodes
                mySWKEYS(n.Name) = n.InnerText = "True"
            Next
            pwd_2 = root("USER_PWD")("PWD_2").InnerText
            pwd_3 = root("USER_PWD")("PWD_3").InnerText
            write_zac_defaults(root("ZAC_DEFAULTS"))
            set_folders(file)
        End Sub

        ''' <summary>
        ''' Il file del progetto come documento, senza caricarlo.
        ''' </summary>
        Public Shared Function open_raw_project(ByVal path As String) As XmlDocument
            Dim doc As New XmlDocument
            doc.Load(path)
            Return doc
        End Function

        ''' <summary>
        ''' Scrive tutto il progetto in path (XML, UTF-8).
        ''' </summary>
        Public Shared Sub save_project(ByVal path As String)
            Dim writer As New XmlTextWriter(path, Text.Encoding.UTF8)
            writer.Formatting = Formatting.Indented
            writer.Indentation = 2
            writer.WriteStartDocument()
            writer.WriteStartElement("BPAUDIOPROJ")

            writer.WriteStartElement("Informations")
            write_el(writer, "Name", myINFO.projname)
            write_el(writer, "Author", myINFO.projauth)
            write_el(writer, "Date", XmlConvert.ToString(myINFO.projdate, XmlDateTimeSerializationMode.RoundtripKind))
            write_el(writer, "Password", myINFO.pwd)
            write_el(writer, "ClientInfo", myINFO.clientinfo)
            write_el(writer, "ClientSystem", myINFO.clientSystem)
            write_el(writer, "ClientUser", myINFO.clientUser)
            write_el(writer, "ClientFirmware", myINFO.clientFirmware)
            write_el(writer, "ClientSoftware", myINFO.clientSoftware)
            write_el(writer, "ClientSLT", myINFO.clientSLT)
            write_el(writer, "ClientUPS", myINFO.clientUPS)
            write_el(writer, "ClientAmplifier", myINFO.clientAmplifier)
            write_el(writer, "ClientNote", myINFO.clientNote)
            writer.WriteEndElement()

            writer.WriteStartElement("SLU")
            mySLU.save_xml(writer)
            writer.WriteEndElement()

            writer.WriteStartElement("ECUS")
            For Each e As tECU In myECUS
                save_ecu(writer, e)
            Next
            writer.WriteEndElement()

            mySD.save_xml(writer)

            writer.WriteStartElement("DAB")
            myDAB.save_xml(writer)
            writer.WriteEndElement()

            writer.WriteStartElement("GROUPS")
            For Each g As tGRP In myGRPS
                save_grp(writer, "GROUP", g)
            Next
            writer.WriteEndElement()

            writer.WriteStartElement("ALLKEY_GROUPS")
            For Each uid As Long In myALLGRPS.Keys
                save_grp(writer, "K" & uid.ToString, myALLGRPS(uid))
            Next
            writer.WriteEndElement()

            writer.WriteStartElement("SWKEYS")
            For Each k As String In mySWKEYS.Keys
                write_el(writer, k, mySWKEYS(k).ToString)
            Next
            writer.WriteEndElement()

            writer.WriteStartElement("USER_PWD")
            write_el(writer, "PWD_2", pwd_2)
            write_el(writer, "PWD_3", pwd_3)
            writer.WriteEndElement()

            writer.WriteStartElement("ZAC_DEFAULTS")
            default_zac_settings.save_xml(writer)
            writer.WriteEndElement()

            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Close()
        End Sub

        ''' <summary>
        ''' Cartelle del progetto il cui file e' file: bin, tmp, opt e repo accanto al file.
        ''' </summary>
        Private Shared Sub set_folders(ByVal file As FileInfo)
            projectFILE = file
            projectDIR = file.Directory
            binDIR = New DirectoryInfo(Path.Combine(projectDIR.FullName, "bin"))
            tmpDIR = New DirectoryInfo(Path.Combine(projectDIR.FullName, "tmp"))
            optDIR = New DirectoryInfo(Path.Combine(projectDIR.FullName, "opt"))
            repoSLUInfo = New DirectoryInfo(Path.Combine(projectDIR.FullName, "repo") & Path.DirectorySeparatorChar)
            projectDIR.Create()
            tmpDIR.Create()
            repoSLUInfo.Create()
        End Sub

        Public Shared Sub get_project_info(ByRef i As tINFO)
            i = myINFO
        End Sub

        Public Shared WriteOnly Property project_info() As tINFO
            Set(ByVal value As tINFO)
                myINFO = value
            End Set
        End Property

        ''' <summary>
        ''' Password del progetto in chiaro ("" se non c'e').
        ''' </summary>
        Public Shared ReadOnly Property password() As String
            Get
                Return decPWD(myINFO.pwd)
            End Get
        End Property

        Public Shared Function get_swkey_status(ByVal key As String) As Boolean
            Return mySWKEYS(key)
        End Function

        Public Shared Sub set_swkey_status(ByVal key As String, ByVal status As Boolean)
            mySWKEYS(key) = status
        End Sub

        ''' <summary>
        ''' Valori di default delle ZAC dal file [HW_CFG] (HW_CFGFILE, scritto da DefaultZac);
        ''' senza file, quelli di fabbrica.
        ''' </summary>
        Public Shared Function default_zac_settings() As ZacSettings
            Dim s As New ZacSettings
            s.line_test_window = 3
            s.line_fail_threshold = 3
            s.line_v = 100
            s.delta_v = 10
            s.delta_load = 10
            If File.Exists(HW_CFGFILE) Then
                For Each l As String In File.ReadAllLines(HW_CFGFILE)
                    Dim kv As String() = l.Split("="c)
                    If kv.Length = 2 Then
                        Select Case kv(0).Trim
                            Case "Ok_consecutivi"
                                s.line_test_window = CInt(kv(1))
                            Case "Errori_consecutivi"
                                s.line_fail_threshold = CInt(kv(1))
                            Case "Tensione_linea"
                                s.line_v = CInt(kv(1))
                            Case "Delta_max"
                                s.delta_v = CInt(kv(1))
                            Case "Delta_carico"
                                s.delta_load = CInt(kv(1))
                        End Select
                    End If
                Next
            End If
            Return s
        End Function

        ''' <summary>
        ''' I default ZAC salvati nel progetto tornano nel file [HW_CFG], nello stesso formato di
        ''' DefaultZac.
        ''' </summary>
        Private Shared Sub write_zac_defaults(ByVal n As XmlNode)
            Dim s As New ZacSettings
            s.load_xml(n)
            Directory.CreateDirectory(Path.GetDirectoryName(HW_CFGFILE))
            Using writer As TextWriter = File.CreateText(HW_CFGFILE)
                writer.WriteLine("[HW_CFG]")
                writer.WriteLine("Ok_consecutivi = " & s.line_test_window)
                writer.WriteLine("Errori_consecutivi = " & s.line_fail_threshold)
                writer.WriteLine("Tensione_linea = " & s.line_v)
                writer.WriteLine("Delta_max = " & s.delta_v)
                writer.WriteLine("Delta_carico = " & s.delta_load)
                writer.WriteLine("")
            End Using
        End Sub
#End Region

#Region "SLU"
        Public Shared ReadOnly Property slu() As tSLU
            Get
                Return copy_slu(mySLU)
            End Get
        End Property

        ''' <summary>
        ''' Le tastiere non passano di qui: restano quelle del progetto (update_kbd_proj).
        ''' </summary>
        Public Shared Sub update_slu_proj(ByVal s As tSLU)
            s.KBDS = mySLU.KBDS
            mySLU = copy_slu(s)
        End Sub

        Public Shared Sub restore_slu_proj(ByRef s As tSLU)
            s = copy_slu(mySLU)
        End Sub

        Public Shared ReadOnly Property zac_slu() As List(Of tZAC)
            Get
                Return copy_slots(mySLU.slot).Values.OfType(Of tZAC).ToList
            End Get
        End Property

        Public Shared ReadOnly Property mml_slu() As List(Of tMML)
            Get
                Return mySLU.get_mmls
            End Get
        End Property

        Public Shared ReadOnly Property miu_slu() As List(Of tMIU)
            Get
                Return copy_slots(mySLU.slot).Values.OfType(Of tMIU).ToList
            End Get
        End Property

        ''' <summary>
        ''' Posizioni del disegno: SLU, ECU per indice, tastiere per 128*bus+id (almeno 243).
        ''' </summary>
        Public Shared Sub update_positions(ByVal sluPos As Integer(), ByVal ecuPos As List(Of Integer()), ByVal kbdPos As List(Of Integer()))
            mySLU.set_position(sluPos)
            For i As Integer = 0 To ecuPos.Count - 1
                Dim e As tECU = myECUS(i)
                e.xPOS = ecuPos(i)(0)
                e.yPOS = ecuPos(i)(1)
                myECUS(i) = e
            Next
            mySLU.set_kbd_positions(kbdPos)
        End Sub
#End Region

#Region "ECU"
        Public Shared ReadOnly Property ecus() As List(Of tECU)
            Get
                Return myECUS.Select(Function(e) copy_ecu(e)).ToList
            End Get
        End Property

        Public Shared ReadOnly Property ecu_count() As Integer
            Get
                Return myECUS.Count
            End Get
        End Property

        ''' <summary>
        ''' L'ECU di indice index (0 = unita' 2).
        ''' </summary>
        Public Shared Function get_ecu(ByVal index As Integer) As tECU
            Return copy_ecu(myECUS(index))
        End Function

        ''' <summary>
        ''' Salva l'ECU con lo stesso bus; un'ECU non ancora nel progetto viene aggiunta.
        ''' </summary>
        Public Shared Sub update_ecu_proj(ByVal e As tECU)
            Dim i As Integer = myECUS.FindIndex(Function(x) x.bus = e.bus)
            If i < 0 Then
                myECUS.Add(copy_ecu(e))
            Else
                myECUS(i) = copy_ecu(e)
            End If
        End Sub

        Public Shared Sub restore_ecu_proj(ByRef e As tECU)
            Dim bus As String = e.bus
            Dim i As Integer = myECUS.FindIndex(Function(x) x.bus = bus)
            If i >= 0 Then e = copy_ecu(myECUS(i))
        End Sub

        ''' <summary>
        ''' Toglie l'ultima ECU.
        ''' </summary>
        Public Shared Sub remove_ecu_from_project()
            myECUS.RemoveAt(myECUS.Count - 1)
        End Sub
#End Region

#Region "SCHEDE"
        ''' <summary>
        ''' Tabella degli slot (quella del progetto) dell'unita' unitBus, o Nothing.
        ''' </summary>
        Private Shared Function unit_slots(ByVal unitBus As String) As Hashtable
            If unitBus = mySLU.bus Then Return mySLU.slot
            For Each e As tECU In myECUS
                If e.bus = unitBus Then Return e.slot
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Copia della scheda all'indirizzo "x:unita':slot", o Nothing.
        ''' </summary>
        Friend Shared Function find_card(ByVal addr As String) As Object
            Dim p As String() = addr.Split(":"c)
            If p.Length <> 3 OrElse Not IsNumeric(p(2)) Then Return Nothing
            Dim h As Hashtable = unit_slots(p(0) & ":" & p(1))
            If h Is Nothing Then Return Nothing
            Return copy_card(h(CInt(p(2))))
        End Function

        Private Shared Sub save_card(ByVal addr As String, ByVal card As Object)
            Dim p As String() = addr.Split(":"c)
            unit_slots(p(0) & ":" & p(1))(CInt(p(2))) = copy_card(card)
        End Sub

        Public Shared Function get_zac(ByVal bus As String) As tZAC
            Return find_card(bus)
        End Function

        Public Shared Sub save_zac(ByVal z As tZAC)
            save_card(z.bus, z)
        End Sub

        Public Shared Sub save_sac(ByVal s As tSAC)
            save_card(s.fakeBus, s)
        End Sub

        Public Shared Sub save_mml(ByVal m As tMML)
            save_card(m.fakeBus, m)
        End Sub

        ''' <summary>
        ''' Le tabelle degli slot (copie) dello SLU e delle ECU.
        ''' </summary>
        Private Shared Function all_slots() As List(Of Hashtable)
            Dim l As New List(Of Hashtable)
            l.Add(copy_slots(mySLU.slot))
            For Each e As tECU In myECUS
                l.Add(copy_slots(e.slot))
            Next
            Return l
        End Function

        Public Shared ReadOnly Property all_zacs() As List(Of tZAC)
            Get
                Return all_slots.SelectMany(Function(h) h.Values.OfType(Of tZAC)).ToList
            End Get
        End Property

        ''' <summary>
        ''' Tutte le MIU del progetto.
        ''' </summary>
        Public Shared ReadOnly Property miu() As List(Of tMIU)
            Get
                Return all_slots.SelectMany(Function(h) h.Values.OfType(Of tMIU)).ToList
            End Get
        End Property

        ''' <summary>
        ''' Una voce per ZAC: chiave = bus, descrizione = nome, use_2nd_msg = secondo messaggio.
        ''' </summary>
        Public Shared ReadOnly Property all_busitem_zacs() As List(Of BusItem)
            Get
                Dim l As New List(Of BusItem)
                For Each z As tZAC In all_zacs
                    l.Add(New BusItem With {.key = z.bus, .description = z.name, .use_2nd_msg = z.msg_1.enable})
                Next
                Return l
            End Get
        End Property

        ''' <summary>
        ''' Destinazioni selezionabili: ogni zona e ogni gruppo utente, descrizione
        ''' "indirizzo - nome".
        ''' </summary>
        Public Shared ReadOnly Property all_possible_destinations() As List(Of BusItem)
            Get
                Dim l As New List(Of BusItem)
                For Each z As tZAC In all_zacs
                    l.Add(New BusItem With {.key = z.bus, .description = z.bus & " - " & z.name})
                Next
                For Each g As tGRP In myGRPS
                    l.Add(New BusItem With {.key = g.fakebus, .description = g.fakebus & " - " & g.name})
                Next
                Return l
            End Get
        End Property

        ''' <summary>
        ''' Libera nelle MIU del progetto (e nella lista mius) le uscite usate dal pacchetto.
        ''' Un'uscita MIU usata da un pacchetto e' un audio GPIO_close della sequenza con info =
        ''' indirizzo della MIU (slot + 16 * unita', come MIU_OUT_SELCFG) e len = maschera uscite.
        ''' </summary>
        Public Shared Sub remove_ex_pack_miu_config(ByVal p As execPack, ByVal mius As List(Of tMIU))
            If p.type <> PackType.SOUND_PACKET OrElse p.payload Is Nothing Then Exit Sub
            Dim s As soundPak = p.payload
            For Each a As audioInfo In s.seq
                If a.type = AudioType.GPIO_close Then
                    For i As Integer = 0 To mius.Count - 1
                        Dim b As String() = mius(i).bus.Split(":"c)
                        If CInt(b(2)) + 16 * CInt(b(1)) = Val(a.info) Then
                            Dim m As tMIU = mius(i)
                            m.used_out_mask = m.used_out_mask And Not a.len
                            mius(i) = m
                            Dim pm As tMIU = find_card(m.bus)
                            pm.used_out_mask = pm.used_out_mask And Not a.len
                            save_card(pm.bus, pm)
                        End If
                    Next
                End If
            Next
        End Sub
#End Region

#Region "TASTIERE"
        Public Shared ReadOnly Property kbds() As List(Of tKBD)
            Get
                Dim l As New List(Of tKBD)
                For Each k As tKBD In mySLU.KBDS.Values
                    l.Add(copy_kbd(k))
                Next
                Return l
            End Get
        End Property

        Public Shared Function get_kbd(ByVal uid As Long) As tKBD
            If Not mySLU.KBDS.ContainsKey(uid) Then Return Nothing
            Return copy_kbd(mySLU.KBDS(uid))
        End Function

        ''' <summary>
        ''' Salva la tastiera; una tastiera non ancora nel progetto viene aggiunta.
        ''' </summary>
        Public Shared Sub update_kbd_proj(ByVal k As tKBD)
            mySLU.set_kbd(k.uniqueID, copy_kbd(k))
        End Sub

        Public Shared Sub restore_kbd_proj(ByRef k As tKBD)
            If mySLU.KBDS.ContainsKey(k.uniqueID) Then k = copy_kbd(mySLU.KBDS(k.uniqueID))
        End Sub

        Public Shared Sub update_key_proj(ByVal k As tKey, ByVal index As Integer, ByVal uid As Long)
            mySLU.edit_key(uid, index, k)
            mySLU.set_kbd(uid, copy_kbd(mySLU.KBDS(uid)))
        End Sub

        Public Shared Sub restore_key_proj(ByRef k As tKey, ByVal index As Integer, ByVal uid As Long)
            k = copy_kbd(mySLU.KBDS(uid)).keys(index)
        End Sub

        Public Shared Function get_valid_kbd_addresses(ByVal bus As Integer, ByVal id As Integer) As List(Of Integer)
            Return mySLU.get_valid_kbd_id(bus, id)
        End Function

        ''' <summary>
        ''' Toglie una tastiera (e il suo gruppo ALL) dal progetto. I chiamanti scrivono
        ''' kbd_from_project -= k, kbd_from_project.remove(k) e kbd_from_project = k.
        ''' </summary>
        Public Shared Property kbd_from_project() As tKBDREMOVE
            Get
                Return New tKBDREMOVE
            End Get
            Set(ByVal value As tKBDREMOVE)
            End Set
        End Property

        Public Class tKBDREMOVE
            Public Sub remove(ByVal k As tKBD)
                mySLU.delete_kbd(k.uniqueID)
                myALLGRPS.Remove(k.uniqueID)
            End Sub
            Public Shared Operator -(ByVal r As tKBDREMOVE, ByVal k As tKBD) As tKBDREMOVE
                r.remove(k)
                Return r
            End Operator
            Public Shared Widening Operator CType(ByVal k As tKBD) As tKBDREMOVE
                Dim r As New tKBDREMOVE
                r.remove(k)
                Return r
            End Operator
        End Class
#End Region

#Region "GRUPPI"
        Public Shared ReadOnly Property user_groups() As tGRP()
            Get
                Return myGRPS.Select(Function(g) copy_grp(g)).ToArray
            End Get
        End Property

        Public Shared Function get_user_group(ByVal fakebus As String) As tGRP
            Dim i As Integer = myGRPS.FindIndex(Function(g) g.fakebus = fakebus)
            If i < 0 Then Return Nothing
            Return copy_grp(myGRPS(i))
        End Function

        ''' <summary>
        ''' Salva il gruppo con lo stesso fakebus; un gruppo nuovo (fakebus vuoto) riceve il primo
        ''' "G:n" libero.
        ''' </summary>
        Public Shared Sub update_user_group_proj(ByVal g As tGRP)
            If String.IsNullOrEmpty(g.fakebus) Then
                Dim n As Integer = 1
                While myGRPS.Exists(Function(x) x.fakebus = "G:" & n)
                    n += 1
                End While
                g.fakebus = "G:" & n
            End If
            Dim fb As String = g.fakebus
            Dim i As Integer = myGRPS.FindIndex(Function(x) x.fakebus = fb)
            If i < 0 Then
                myGRPS.Add(copy_grp(g))
            Else
                myGRPS(i) = copy_grp(g)
            End If
        End Sub

        ''' <summary>
        ''' False se il gruppo non c'era.
        ''' </summary>
        Public Shared Function delete_user_group(ByVal fakebus As String) As Boolean
            Return myGRPS.RemoveAll(Function(g) g.fakebus = fakebus) > 0
        End Function

        ''' <summary>
        ''' Il gruppo ALL della tastiera (vuoto se non e' mai stato scritto).
        ''' </summary>
        Public Shared Function get_allkey_group(ByVal uid As Long) As tGRP
            If myALLGRPS.ContainsKey(uid) Then Return copy_grp(myALLGRPS(uid))
            Dim g As New tGRP
            g.name = "ALL"
            g.fakebus = "K" & uid.ToString
            g.clear_members()
            Return g
        End Function

        Public Shared Sub set_allkey_grp(ByVal uid As Long, ByVal g As tGRP)
            myALLGRPS(uid) = copy_grp(g)
        End Sub
#End Region

#Region "REPOSITORY E DAB"
        ''' <summary>
        ''' The copy shares the project's tables: the repository editors add, remove and (on Cancel)
        ''' take back entries in place, and WAV_CONFIG lists what they left.
        ''' </summary>
        Public Shared Function get_repo(ByVal t As RepoType) As tREPO
            Return mySD.get_repo(t)
        End Function

        Public Shared Sub update_repo(ByVal r As tREPO, ByVal t As RepoType)
            mySD.update_repo(r, t)
        End Sub

        ''' <summary>
        ''' Toglie il messaggio dal repository del progetto; il suo file in repoSLUInfo lo toglie la
        ''' sincronizzazione (REPO_SYNC) che gli editor fanno subito dopo.
        ''' </summary>
        Public Shared Sub remove_repo_entry(ByVal t As RepoType, ByVal mnemokey As String)
            mySD.get_repo(t).remove_by_name(mnemokey)
        End Sub

        ''' <summary>
        ''' Le 1000 voci della rubrica (copie).
        ''' </summary>
        Public Shared ReadOnly Property dab_entries() As List(Of tDABENTRY)
            Get
                Return New List(Of tDABENTRY)(myDAB.get_all)
            End Get
        End Property

        Public Shared WriteOnly Property dab_entry() As tDABENTRY
            Set(ByVal value As tDABENTRY)
                myDAB.set_entry(value)
            End Set
        End Property

        Public Shared Sub clear_dab_entry(ByVal e As tDABENTRY)
            Dim c As tDABENTRY = myDAB.get_entry(e.id)
            c.clear_dest()
            myDAB.set_entry(c)
        End Sub

        Public Shared Function get_dab_entry(ByVal id As Integer) As tDABENTRY
            Return myDAB.get_entry(id)
        End Function

        ''' <summary>
        ''' Id liberi della rubrica, da 1 a 999.
        ''' </summary>
        Public Shared ReadOnly Property valid_dab_id() As List(Of Integer)
            Get
                Return myDAB.get_valid_id.Where(Function(i) i > 0).ToList
            End Get
        End Property
#End Region

#Region "COPIE E XML"
        Private Shared Sub write_el(ByVal writer As XmlTextWriter, ByVal name As String, ByVal text As String)
            writer.WriteStartElement(name)
            writer.WriteString(text)
            writer.WriteEndElement()
        End Sub

        ''' <summary>
        ''' Quello che save scrive, riletto come elemento (radice COPY): serve per le copie.
        ''' </summary>
        Private Shared Function to_xml(ByVal save As Action(Of XmlTextWriter)) As XmlElement
            Dim sw As New StringWriter
            Dim writer As New XmlTextWriter(sw)
            writer.WriteStartElement("COPY")
            save(writer)
            writer.WriteEndElement()
            writer.Close()
            Dim doc As New XmlDocument
            doc.LoadXml(sw.ToString)
            Return doc.DocumentElement
        End Function

        Private Shared Sub load_info(ByVal n As XmlNode)
            myINFO.projname = n("Name").InnerText
            myINFO.projauth = n("Author").InnerText
            myINFO.projdate = XmlConvert.ToDateTime(n("Date").InnerText, XmlDateTimeSerializationMode.RoundtripKind)
            myINFO.pwd = n("Password").InnerText
            myINFO.clientinfo = n("ClientInfo").InnerText
            myINFO.clientSystem = n("ClientSystem").InnerText
            myINFO.clientUser = n("ClientUser").InnerText
            myINFO.clientFirmware = n("ClientFirmware").InnerText
            myINFO.clientSoftware = n("ClientSoftware").InnerText
            myINFO.clientSLT = n("ClientSLT").InnerText
            myINFO.clientUPS = n("ClientUPS").InnerText
            myINFO.clientAmplifier = n("ClientAmplifier").InnerText
            myINFO.clientNote = n("ClientNote").InnerText
        End Sub

        Private Shared Function copy_slu(ByVal s As tSLU) As tSLU
            Dim c As New tSLU(s.bus)
            c.load_xml(to_xml(Sub(w) s.save_xml(w)))
            c.manual_msg = s.manual_msg
            Return c
        End Function

        Private Shared Function copy_slots(ByVal slots As Hashtable) As Hashtable
            Dim h As New Hashtable
            load_slot_cards(to_xml(Sub(w) save_slot_cards(w, slots)), h)
            Return h
        End Function

        Private Shared Function copy_card(ByVal card As Object) As Object
            If card Is Nothing Then Return Nothing
            Dim h As New Hashtable
            h.Add(0, card)
            For Each c As Object In copy_slots(h).Values
                Return c
            Next
            Return Nothing
        End Function

        Private Shared Sub save_ecu(ByVal writer As XmlTextWriter, ByVal e As tECU)
            writer.WriteStartElement("ECU")
            e.save_xml(writer)
            writer.WriteEndElement()
        End Sub

        Private Shared Function load_ecu(ByVal n As XmlNode) As tECU
            Dim e As New tECU
            e.load_xml(n)
            Return e
        End Function

        Private Shared Function copy_ecu(ByVal e As tECU) As tECU
            Return load_ecu(to_xml(Sub(w) save_ecu(w, e))("ECU"))
        End Function

        Private Shared Function copy_kbd(ByVal k As tKBD) As tKBD
            Return New tKBD(CType(to_xml(Sub(w) k.save_xml(w)).FirstChild, XmlElement))
        End Function

        ''' <summary>
        ''' Gruppo: Name, FakeBus e un Member per zona.
        ''' </summary>
        Private Shared Sub save_grp(ByVal writer As XmlTextWriter, ByVal element As String, ByVal g As tGRP)
            writer.WriteStartElement(element)
            write_el(writer, "Name", g.name)
            write_el(writer, "FakeBus", g.fakebus)
            writer.WriteStartElement("Members")
            For Each m As String In g.members
                write_el(writer, "Member", m)
            Next
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Sub

        Private Shared Function load_grp(ByVal n As XmlNode) As tGRP
            Dim g As New tGRP
            g.name = n("Name").InnerText
            g.fakebus = n("FakeBus").InnerText
            g.clear_members()
            For Each m As XmlNode In n("Members").ChildNodes
                g.member = m.InnerText
            Next
            Return g
        End Function

        Private Shared Function copy_grp(ByVal g As tGRP) As tGRP
            Dim c As New tGRP
            c.name = g.name
            c.fakebus = g.fakebus
            c.clear_members()
            If g.members IsNot Nothing Then
                For Each m As String In g.members
                    c.member = m
                Next
            End If
            Return c
        End Function

#End Region

    End Class

End Module
