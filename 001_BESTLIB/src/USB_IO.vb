Public Class USB_IO


    '==============================================
    ' VARIABILI
    '==============================================
    Private usbRXCMD(1) As Byte
    Private usbRXDATA(61) As Byte
    Private online As Boolean = False
    '==============================================
    ' STRUTTURE
    '==============================================
    ' IDENTIFICATIVI DI OPERAZIONI DA ESEGUIRE IN
    ' MODO IMMEDIATO SULLO SLU
    Public Enum USB_COMMAND_ID
        ID_OK = &H0         '(int)  ---
        ID_APPLICATION      '(int)  ---
        ID_VERSION          '(int)  ---
        ID_RFU0             '(int)  ---
        ID_RFU1             '(int)  ---
        ID_RFU2             '(int)  ---
        ID_COUNT_EP         '(int)  ---
        ID_SAVE_EP          '(int) (byte) messageID, (off_ep)EndPoint
        ID_ERASE_EP         '(int) (byte) messageID, (off_ep)EndPoint
        ID_READ_EP          '(int) (byte) messageID, (off_ep)EndPoint
        ID_COUNT_DP         '(int)  ---
        ID_SAVE_DP          '(int) (byte) messageID, (off_dp)DataPack
        ID_ERASE_DP         '(int) --
        ID_READ_DP          '(int) --
        ID_COUNT_AB         '(int)  ---
        ID_SAVE_AB          '(int) (byte) messageID, (off_ab)AlarmBrick
        ID_ERASE_AB         '(int) (byte) messageID 
        ID_READ_AB          '(int) (byte) messageID 
        ID_COUNT_EV         '(int)  ---
        ID_SAVE_EV          '(int) (byte) messageID, (int) action, (event)Event
        ID_ERASE_EV         '(int) (byte) messageID, (int) action
        ID_READ_EV          '(int) (byte) messageID, (int) action
        ID_COUNT_SC         '(int)  ---
        ID_SAVE_SC          '(int) (byte) messageID, (byte) filePos, (string)fileName
        ID_ERASE_SC         '(int) (byte) messageID, (byte) filePos
        ID_READ_SC          '(int) (byte) messageID, (byte) filePos
        ID_COUNT_KB         '(int)  ---
        ID_SAVE_KB          '(int) (byte) messageID, (short) NumOfKey, (short) NumOfKey, (OBJ_KEY KeyList
        ID_ERASE_KB         '(int) (byte) messageID
        ID_READ_KB          '(int) (byte) messageID
        ID_ERASE_SLU_CFG    '(int) ---
        ID_SAVE_SLU_CFG_BRICK  '(int) (byte) messageID, (bt_cfg) SLU_CFG_BRick
        ID_READ_SLU_CFG_BRICK '(int) (byte) messageID, (bt_cfg) SLU_CFG_BRick
        ID_SET_TIME          '(int) (byte) messageID, (long)timeTick
        ID_READ_TIME          '(int) (byte) messageID, (long)timeTick
        ID_READ_SERIAL      '(int) (byte) messageID, (int)serial (max 10 car)
        ID_READ_SWKEY       '(int) (byte) messageID, (int)serial (max 10 car)
        ID_SET_AUTH         '(int) (byte) messageID
        ID_GET_LOG_PAGE        '(int) (byte) messageID
        ID_ERASE_SDCARD     '(int) (byte) messageID
        ID_CREATE_DIRECTORY  '(int)  messageID, (byte)len byte, list of char (directorySting))  
        ID_CREATE_FILE       '(int)  messageID, (byte)len byte, list of char (fileString))
        ID_APPEND_FILE '(int)  messageID, (byte)len byte, list of char (fileString))
        ID_TEMP_DIRECTORY
        ID_TEMP_FILE
        ID_DIRECTORY_DIMENSION
        ID_FILENAME_DIMENSION
        ID_FREE_FILE 'int messageID + string della cartella e del file
        ID_BLOCK_FILE_DIMENSION
        ''' <summary>
        ''' Set explicitly, so it stays 0xFF whatever is added above it.
        ''' </summary>
        ID_ERR = &HFF       '(int) (byte) ---
    End Enum


    'Evento USB
    Private WithEvents USB As New USB_LIB.USB_CTL
    '==============================================
    ' EVENTI USB
    '==============================================
    Public Event updateStatus(ByVal stat As Boolean)
    ''' <summary>
    ''' Stores the array the event delivers, so the buffer's size follows the received data rather
    ''' than the 62 bytes allocated above.
    ''' </summary>
    Private Sub rxUSB(ByVal rxDATA() As Byte) Handles USB.USB_RX_DATA
        usbRXDATA = rxDATA
    End Sub
    Private Sub rxUSBCMD(ByVal rxCMD() As Byte) Handles USB.USB_RX_CMD
        usbRXCMD = rxCMD
    End Sub

    ''' <summary>
    ''' Returns the stored array itself, not a copy.
    ''' </summary>
    ReadOnly Property usb_rx_data() As Byte()
        Get
        Return usbRXDATA
        End Get
    End Property


    ''' <summary>
    ''' Raised when the USB controller connects or disconnects, so callers can show connection
    ''' status.
    ''' </summary>
    Sub evUSBOnline() Handles USB.USB_CONNECTED
        RaiseEvent updateStatus(True)

    End Sub
    Sub evUSBOffline() Handles USB.USB_DISCONNECTED
        RaiseEvent updateStatus(False)
    End Sub

    '==============================================
    ' FUNZIONI USB
    '==============================================
    Function send_to_usb(ByVal USB_COMMAND As Short, Optional ByVal tmpbuf() As Byte = Nothing) As USB_LIB.USB_CTL.USB_RX_STATE
        ' CUShort throws OverflowException for a negative command number; enum values from 0 to
        ' 0xFF pass unchanged.
        Return USB.USB_SEND(CUShort(USB_COMMAND), tmpbuf)
    End Function

    ''' <summary>
    ''' Same send as send_to_usb, with the receive state discarded.
    ''' </summary>
    Sub send_to_usb_dorrelix(ByVal USB_COMMAND As Short, Optional ByVal tmpbuf() As Byte = Nothing)
        USB.USB_SEND(CUShort(USB_COMMAND), tmpbuf)
    End Sub



    Sub init(ByVal vid As String, ByVal pid As String, ByVal timeout As Integer)

        USB.USB_INIT(vid, pid, timeout)

    End Sub

    Function banana() As Integer
        Return USB.USB_GET_OutputReportLenght


    End Function
    Sub connect()
        USB.USB_CONNECT()
    End Sub
    Sub disconnect()
        USB.USB_DISCONNECT()
    End Sub




End Class
