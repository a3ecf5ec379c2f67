Imports USB_LIB.USB_FUNC
Imports System.Text

Public Module logs

    'tipo che definisce i tipi di log
    Public Enum LogType As Byte
        ''' <summary>
        ''' Each value is the byte stored at offset 0 of a record; the constructor assigns that byte
        ''' straight to the type field without checking it against these members.
        ''' </summary>
        LOG_VOID = 0 'sentinella
        LOG_SYS_POWER_ON = 1
        LOG_SYS_POWER_OFF = 2
        LOG_SYS_SD_FAIL = 3
        LOG_SYS_SD_RESUME = 4
        LOG_SYS_CONFIG_FAIL = 5
        LOG_SYS_CONFIG_OK = 6
        LOG_SLU_AMP_FAIL = 7
        LOG_SLU_AMP_RESUME = 8
        LOG_ECU_GLOBAL_FAIL = 9
        LOG_ECU_GLOBAL_RESUME = 10
        LOG_ECU_FLASH_FAIL = 11
        LOG_ECU_AMP_FAIL = 12
        LOG_ECU_AMP_RESUME = 13
        LOG_ECU_AB_UNPLUG = 14
        LOG_ECU_AB_PLUG = 15
        LOG_ECU_POWER_A_FAIL = 16
        LOG_ECU_POWER_A_RESUME = 17
        LOG_ECU_POWER_B_FAIL = 18
        LOG_ECU_POWER_B_RESUME = 19
        LOG_ZAC_GLOBAL_FAIL = 20
        LOG_ZAC_GLOBAL_RESUME = 21
        LOG_ZAC_MESSAGE_FAIL = 22
        LOG_ZAC_MESSAGE_RESUME = 23
        LOG_ZAC_LINE_FAIL = 24
        LOG_ZAC_LINE_RESUME = 25
        LOG_ZAC_LINE_CAL_FAIL = 26
        LOG_ZAC_LINE_CAL_OK = 27
        LOG_ZAC_AMP_FAIL = 28
        LOG_ZAC_AMP_RESUME = 29
        LOG_ZAC_USE_AMP_BCK = 30
        LOG_ZAC_RELEASE_BCK = 31
        LOG_SAC_GLOBAL_FAIL = 32
        LOG_SAC_GLOBAL_RESUME = 33
        LOG_SAC_LINE_FAIL = 34
        LOG_SAC_LINE_RESUME = 35
        LOG_SAC_MEASURE_FAIL = 36
        LOG_SAC_MEASURE_RESUME = 37
        LOG_SAC_AMP_BRIDGE_FAIL = 38
        LOG_SAC_AMP_BRIDGE_RESUME = 39
        LOG_MCM_BUTTON_PTY_FAIL = 40
        LOG_MCM_BUTTON_PTY_RESUME = 41
        LOG_MCM_MIC_PTY_FAIL = 42
        LOG_MCM_MIC_PTY_RESUME = 43
        LOG_MCM_LOCALMIC_PTY_FAIL = 44
        LOG_MCM_LOCALMIC_PTY_RESUME = 45
        LOG_KEY_GLOBAL_FAIL = 46
        LOG_KEY_GLOBAL_RESUME = 47
        LOG_KEY_MIKE_FAIL = 48
        LOG_KEY_MIKE_RESUME = 49
        LOG_KEY_TYPE_FAIL = 50  'deprecato
        LOG_KEY_TYPE_RESUME = 51  'deprecato
        LOG_PSM_A_FAIL = 52
        LOG_PSM_A_RESUME = 53
        LOG_PSM_B_FAIL = 54
        LOG_PSM_B_RESUME = 55
        LOG_PSMDC24V_A_FAIL = 56
        LOG_PSMDC24V_A_RESUME = 57
        LOG_PSMDC24V_B_FAIL = 58
        LOG_PSMDC24V_B_RESUME = 59
        LOG_EV_CONF_CHANGED = 60
        LOG_EV_USB_PLUG = 61
        LOG_EV_OLD_TIME = 62
        LOG_EV_NEW_TIME = 63
        LOG_EV_GPI_ALARM = 64
        LOG_EV_GPI_RESUME = 65
        LOG_EV_GPI_CUT = 66
        LOG_EV_GPI_CUT_RESUME = 67
        LOG_EV_GPI_SHORT = 68
        LOG_EV_GPI_SHORT_RESUME = 69
        LOG_EV_KEYBORD_ALARM = 70
        LOG_EV_KEYBORD_RESUME = 71  'deprecato
        LOG_EV_AUTHENTICATION = 72
        LOG_EV_MNL_ALARM = 73
        LOG_EV_MNL_RESUME = 74
        LOG_SFT_LOG_FATAL_ERROR = 75
        LOG_SFT_LOG_BUFFER_RESET = 76
        LOG_SFT_SDMMC_FAIL = 77
        LOG_SFT_INTBUS_FAIL = 78
        LOG_SFT_FILES_CRC_FAIL = 79
        LOG_SFT_FILES_CRC_RESUME = 80
        LOG_SFT_SLU_CONF_FAIL = 81
        LOG_SFT_EXT_CONF_FAIL = 82
        LOG_SFT_DST_CONF_FAIL = 83
        LOG_SFT_EVN_CONF_FAIL = 84
        LOG_SFT_ADB_CONF_FAIL = 85
        LOG_SFT_SCT_CONF_FAIL = 86
        LOG_SFT_KCT_CONF_FAIL = 87
        LOG_WATCHDOG_RESET = 88
        LOG_LOOP_START = 89
        LOG_LOOP_STOP = 90
        LOG_LOOP_MASTER_STATUS = 91
        LOG_LOOP_SLAVE_VOICE_ALARM_FAIL = 92
        LOG_LOOP_SLAVE_VOICE_ALARM_RESUME = 93
        LOG_LOOP_SLAVE_GLOBAL_FAIL = 94
        LOG_LOOP_SLAVE_GLOBAL_RESUME = 95
        LOG_LOOP_MASTER_FAIL = 96
        LOG_LOOP_MASTER_RESUME = 97
        LOG_LOOP_COMUNICATION_FAIL = 98
        LOG_LOOP_COMUNICATION_RESUME = 99
        ''' <summary>
        ''' Marks a record with no content: the constructor skips all parsing for it, and both
        ''' log_desc properties show only the type text followed by dashes.
        ''' </summary>
        LOG_LAST = &HFF         'ultimo verificato
    End Enum

    ''' <summary>
    ''' tipo che definisce la struttura di un log
    ''' </summary>
    Public Structure tLog
        Private type As LogType
        Private device As String
        ''' <summary>
        ''' Always two bytes. It is allocated before any parsing, so log_desc can index it even for
        ''' LOG_LAST records or after a failed parse.
        ''' </summary>
        Private payload As Byte()
        Private timestamp As DateTime
        Private descrizione As String

        ''' <summary>
        ''' For records other than LOG_LAST, expects at least 32 bytes: type at 0, bus id at 1,
        ''' payload at 2-3, a timestamp read by Funzioni.extractTime from offset 4, and the
        ''' description at 12-31.
        ''' </summary>
        Public Sub New(ByVal data As Byte())
            payload = New Byte() {&H0, &H0}
            type = data(0)
            If type = LogType.LOG_LAST Then
                device = "-"
                timestamp = New DateTime()
                descrizione = "-"
            Else
                ' Any exception, such as a record shorter than 32 bytes, ends parsing with no
                ' error raised. Fields not yet assigned stay Nothing or a default DateTime, and
                ' payload keeps its zeros unless the copy has already run.
                Try
                    device = decompile_busid(data(1))
                    System.Buffer.BlockCopy(data, 2, payload, 0, 2)
                    timestamp = Funzioni.extractTime(data, 4)

                    Dim bin(19) As Byte
                    ' The twenty bytes decode as ten UTF-16 little-endian characters.
                    System.Buffer.BlockCopy(data, 12, bin, 0, 20)
                    descrizione = System.Text.Encoding.Unicode.GetString(bin)

                Catch ex As Exception

                End Try
            End If
        End Sub

        Public Function get_type() As LogType
            Return type
        End Function

        Public Function get_device() As String
            Return device
        End Function

        Public Function get_payload() As Byte()
            Return payload
        End Function

        Public Function get_timestamp() As DateTime
            Return timestamp
        End Function

        Public ReadOnly Property log_desc() As String()
            Get
            Dim desc(3) As String
            If type = LogType.LOG_LAST Then
                desc(0) = Funzioni.log_desc(type)
                desc(1) = "-"
                desc(2) = "-"
                desc(3) = "-"
            Else
                desc(0) = Funzioni.log_desc(type)
                desc(1) = device
                ' Formatted with the current culture's default date and time pattern.
                desc(2) = timestamp.ToString()
                ' Prints the second payload byte first, so payload {&H34, &H12} shows as 0x1234.
                ' Hex gives uppercase digits, and PadLeft keeps two digits per byte, so &H5
                ' becomes 05.
                desc(3) = String.Format("0x{0}{1}", Hex(payload(1)).PadLeft(2, "0"c), Hex(payload(0)).PadLeft(2, "0"c))
            End If
            Return desc
            End Get
        End Property

        ''' <summary>
        ''' Same columns as log_desc plus the stored description as a fifth column.
        ''' </summary>
        Public ReadOnly Property log_desc_nuovo() As String()
            Get
            Dim desc(4) As String
            If type = LogType.LOG_LAST Then
                desc(0) = Funzioni.log_desc(type)
                desc(1) = "-"
                desc(2) = "-"
                desc(3) = "-"
                desc(4) = "-"
            Else
                desc(0) = Funzioni.log_desc(type)
                desc(1) = device
                desc(2) = timestamp.ToString()
                desc(3) = String.Format("0x{0}{1}", Hex(payload(1)).PadLeft(2, "0"c), Hex(payload(0)).PadLeft(2, "0"c))
                ' This is Nothing if the constructor stopped before decoding the description.
                desc(4) = descrizione
            End If
            Return desc
            End Get
        End Property

        ''' <summary>
        ''' funzione che decompila campo busid dalla struct del log
        ''' </summary>
        Public Function decompile_busid(ByVal compiledBusid As Byte) As String

            Dim busId As String = ""
            Select Case type

                ' Shows the raw byte as two hex digits, so 10 becomes 0x0A.
                Case LogType.LOG_SYS_POWER_OFF 'lo tratto a parte?

                    busId = "0x" & Hex(compiledBusid).PadLeft(2, "0"c) 'valore esadecimale!!

                ' Splits the top bit from the low seven bits: 133 (&H85) gives 1 and 5, shown as
                ' 1.5.
                Case LogType.LOG_KEY_GLOBAL_FAIL, LogType.LOG_KEY_GLOBAL_RESUME, LogType.LOG_KEY_MIKE_FAIL, LogType.LOG_KEY_MIKE_RESUME, LogType.LOG_EV_KEYBORD_ALARM, LogType.LOG_EV_KEYBORD_RESUME

                    busId = String.Format("{0}.{1}",
                                          compiledBusid >> 7,
                                          compiledBusid And &H7F)

                Case Else

                    ' Splits the byte into its high and low nibbles: &H2A gives 2 and 10, shown as
                    ' 2:10.
                    busId = String.Format("{0}:{1}",
                                          (compiledBusid And &HF0) >> 4,
                                          compiledBusid And &HF)

            End Select

            Return busId

        End Function
    End Structure
End Module
