''' <summary>
''' Tipi e costanti comuni della libreria. Dove i sorgenti scrivono lo stesso valore con nomi
''' diversi, il nome della libreria e' il primo e gli altri sono alias dello stesso valore. I nomi
''' salvati nel file di progetto (.ToString) sono quelli della libreria.
''' </summary>
Public Module BEST_H

#Region "COSTANTI"
    ''' <summary>
    ''' Cartella Documenti dell'utente; i progetti stanno in DOC_PATH\EV1000\Projects.
    ''' </summary>
    Public ReadOnly DOC_PATH As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    ''' <summary>
    ''' File ini [HW_CFG] con i valori di default delle ZAC, scritto da DefaultZac.
    ''' </summary>
    Public ReadOnly HW_CFGFILE As String = IO.Path.Combine(DOC_PATH, "EV1000", "HW_CFG.ini")
    ''' <summary>
    ''' Indirizzo dello SLU; il primo campo e' l'indirizzo di impianto usato dal compilatore.
    ''' </summary>
    Public Const DEFAULT_SLU_ADDRESS As String = "1:1"
#End Region

    ''' <summary>
    ''' Nome di un valore come lo scrive il file di progetto: il primo membro dichiarato con quel
    ''' valore, cioe' il nome della libreria. Enum.ToString puo' restituire uno degli alias.
    ''' </summary>
    Public Function enum_name(ByVal value As [Enum]) As String
        For Each f As Reflection.FieldInfo In value.GetType.GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
            If f.GetValue(Nothing).Equals(value) Then Return f.Name
        Next
        Return value.ToString
    End Function

#Region "TASTIERE"
    ''' <summary>
    ''' Tipo di tastiera. I valori 0, 1, 2, 4, 5 sono gli indici usati da cloneKBD; nel file di
    ''' progetto il tipo e' salvato per nome (tKBD.convert_from_type).
    ''' </summary>
    Public Enum KbdType
        KBD1 = 0
        KBD6 = 1
        KBDD = 2
        KBVVF = 4
        KBVVFP = 5
        KBISP1000 = 6
        KBATI1000 = 7
        'objects
        K1 = KBD1
        K6 = KBD6
        K8 = KBDD
        K10 = KBVVF
        VVFP = KBVVFP
        K13 = KBISP1000
        K4 = KBATI1000
        'ISP_1000_PAN
        ATI_R = KBATI1000
        'K1CFG_CTL (tastiere VVF, evidenziate in rosso)
        STARTER = KBVVF
        COMMANDER = KBVVFP
        'compilerKBD (codice hardware: MONO_EV8 3, MONO_CORNET 2, gli altri 1)
        MONO_EV8 = KBDD
        MONO_CORNET = KBD6
        MULTIKEY = KBD1
        STEREO = KBVVF
        DIVERSAVOCE = KBVVFP
    End Enum

    ''' <summary>
    ''' Funzione del tasto. Nel file di progetto e' salvata per nome (tKey.conv_from_key_type).
    ''' ETH_KEY e CMD_KEY (7 e 8) sono i tasti che impediscono di cancellare la tastiera.
    ''' </summary>
    Public Enum KeyType
        NONE = 0
        ALARM_KEY = 1
        ALL_KEY = 2
        MIC_KEY = 3
        MESSAGE_KEY = 4
        MUSIC_KEY = 5
        DIALER_KEY = 6
        ETH_KEY = 7
        CMD_KEY = 8
        'KEY_CONFIG
        push = NONE
        ALARM = ALARM_KEY
        GROUP = ALL_KEY
        MICROPHONE = MIC_KEY
        WAVE = MESSAGE_KEY
        DIAL = DIALER_KEY
        NET_file_start = ETH_KEY
        Commands = CMD_KEY
        'K1CFG_CTL
        EMPTY = NONE
        ENABLE_GROUP = ALL_KEY
        MIC = MIC_KEY
        WAV = MESSAGE_KEY
        LOOP_COMMAND = ETH_KEY
        LOOP_GROUP = CMD_KEY
        'K6CFG_CTL
        UNDEFINEDKEY = NONE
        ALARMKEY = ALARM_KEY
        ALLKEY = ALL_KEY
        MICKEY = MIC_KEY
        WAVKEY = MESSAGE_KEY
        LOOPTEL = ETH_KEY
        LOOPINT = CMD_KEY
        'tasti che bloccano la cancellazione della tastiera (KBD1_PAN, KBDVVFP_PAN, ISP_1000_PAN, KBDD_PAN)
        BUS_CALL = ETH_KEY
        COMMAND = CMD_KEY
        KS8_SWITCH_KEY = ETH_KEY
        KS8_CALL_KEY = CMD_KEY
        MASTER = ETH_KEY
        AUX = CMD_KEY
        STRUM = ETH_KEY
        SCRIPT = CMD_KEY
        SEQ = MESSAGE_KEY
    End Enum
#End Region

#Region "EXEC PACK"
    ''' <summary>
    ''' Tipo del pacchetto eseguibile; solo SOUND_PACKET ha un payload (soundPak).
    ''' </summary>
    Public Enum PackType
        NONE = 0
        SOUND_PACKET = 1
        sound = SOUND_PACKET
        PACK_AUDIO = SOUND_PACKET
        NO_CMD = SOUND_PACKET
        SND_onoff = SOUND_PACKET
    End Enum

    ''' <summary>
    ''' Tipo di un elemento della sequenza audio (audioInfo.type). I tipi sonori sono sotto 7
    ''' (compilerSYSTEM genera l'evento GPI solo per quelli); gli altri sono comandi.
    ''' </summary>
    Public Enum AudioType
        none = 0
        msg_BEST = 1
        micman = 2
        music = 3
        eth = 4
        msg_best_gong1 = 5
        msg_best_gong2 = 6
        REC_stop_file_ETH = 7
        REC_start_LOC = 8
        KBD_lock = 9
        GPIO_close = 10
        GPIO_open = 11
        SPEAKER = 12
        IRTX = 13
        PULSANTE = 14
        'KEY_CONFIG
        CH_Exec = msg_BEST
        SpeechOrMicro = micman
        REC_start_ETH = eth
        'K1CFG_CTL
        RECEIVE_PORT_A1 = eth
        RECEIVE_FILE_A1_PORT_B1 = REC_stop_file_ETH
        'K6CFG_CTL
        TEL_ETH = eth
        FILE_ETH = REC_stop_file_ETH
        'compilerSLOT (messaggi della ZAC, dal repository ZAC)
        TYPE1 = msg_BEST
        TYPE2 = msg_BEST
    End Enum
#End Region

#Region "REPOSITORY"
    Public Enum RepoType
        SLU_REPO = 0
        ZAC_REPO = 1
        REPO_ERROR = 2
        slu = SLU_REPO
        CUSTOM_REPO = SLU_REPO
        ETH = SLU_REPO
        REP_WAV = SLU_REPO
        zac = ZAC_REPO
        ZACREPO = ZAC_REPO
        WAV_REPO = ZAC_REPO
        CUSTOM_REPO_ZAC = ZAC_REPO
    End Enum

    Public Enum WAVETYPE
        WAVE_32K_8bit_MONO = 0
        WAVE_12K_8bit_MONO = 1
        SLU = WAVE_32K_8bit_MONO
        ACUSTIC = WAVE_32K_8bit_MONO
    End Enum

    Public Enum AudioCH
        MONO
        STEREO
        CH_ERROR
    End Enum

    ''' <summary>
    ''' FREQUENCES e' passato come durata audio di un messaggio ZAC (tREPO.add), che non ne ha una.
    ''' </summary>
    Public Enum txOption
        FREQUENCES = 0
    End Enum
#End Region

#Region "GPI"
    Public Enum GPIEN
        DISABLED = 0
        ENABLED = 1
        DISABLE = DISABLED
        GPI_OFF = DISABLED
        ENABLE = ENABLED
        GPI_ON = ENABLED
    End Enum

    ''' <summary>
    ''' Salvato come indice del combo: 0 = PTT, 1 = ON_OFF.
    ''' </summary>
    Public Enum GPIMODE
        PTT = 0
        ON_OFF = 1
        Momentary = PTT
    End Enum

    ''' <summary>
    ''' Salvato come indice del combo: 0 = FALLING_EDGE, 1 = RISING_EDGE.
    ''' </summary>
    Public Enum GPITRIG
        FALLING_EDGE = 0
        RISING_EDGE = 1
        Low = FALLING_EDGE
    End Enum

    Public Enum GPISOURCE
        UNDEF
    End Enum
#End Region

#Region "LIVELLI"
    ''' <summary>
    ''' Livelli confrontati con Funzioni.myLev.
    ''' </summary>
    Public Enum UserLevel
        SUPERVISOR = 2
    End Enum

    Public Enum EnumClienteLAB
        ELE = 2
    End Enum

    Public Enum Level
        Unlimited = 3
    End Enum
#End Region

End Module
