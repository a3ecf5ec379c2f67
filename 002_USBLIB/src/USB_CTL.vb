''' <summary>
''' Wraps a HID device with a fixed vendor and product ID in a send-and-wait command protocol.
''' USB_INIT stores the IDs and the reply timeout, and USB_CONNECT hands this instance to
''' HIDDLLInterface. OnPlugged and OnUnplugged track the connection state, and OnRead splits each
''' incoming report into a 2-byte command and 62 data bytes, then raises events. USB_SEND transmits
''' a command and pumps messages until either OnRead or the watchdog timer replaces the RX_WAIT
''' state in rxSTAT.
''' </summary>
Public Class USB_CTL

#Region "Handle"
    'Handle
    Public Event USB_CONNECTED()
    Public Event USB_DISCONNECTED()
    Public Event USB_RX(ByVal rx_data() As Byte)
    Public Event USB_RX_CMD(ByVal rxCMD() As Byte)
    Public Event USB_RX_DATA(ByVal rxDATA() As Byte)

#End Region
#Region "Varie"
    'varie
    Public Structure RX_PACKET
        Public CMD() As Byte
        Public DATA() As Byte
        Public Sub Init()
            ReDim CMD(1)
            ReDim DATA(61)
        End Sub
    End Structure

    Dim venID As String
    Dim prodID As String
    Public ID_CMD_OK As UInt16 = 0
    Public ID_CMD_ERR As UInt16 = 255


    ''' <summary>
    ''' Set by OnPlugged, and later used by OnChanged and USB_GET_OutputReportLenght.
    ''' </summary>
    Dim myHandle As Integer

    Private statusConnection As Boolean = False
    Enum USB_RX_STATE
        RX_OK
        RX_ERR
        RX_WAIT
        RX_TIMEOUT
        RX_OTHER
        ''' <summary>
        ''' These aliases share RX_OK's value, so comparing against any of them gives the same
        ''' result.
        ''' </summary>
        USB_RX_OK = RX_OK
        USB_RX_COMPLETED = RX_OK
    End Enum

    ''' <summary>
    ''' Shared by USB_SEND, OnRead and wdTIMEOUT. USB_SEND keeps waiting while this holds RX_WAIT.
    ''' </summary>
    Dim rxSTAT As USB_RX_STATE
#End Region

    Public Sub USB_INIT(ByVal _venID As String, ByVal _prodID As String, Optional ByVal _timeout As Integer = 1000)
        venID = _venID
        prodID = _prodID

        Call USB_Lib.Terminal.USB_INIT(venID, prodID)
        ' The timeout is in milliseconds, so the default waits 1 second for a reply.
        usbWD.Interval = _timeout
    End Sub

    Public Sub USB_CONNECT()
        If Not statusConnection Then
            Call HIDDLLInterface.ConnectToHID(Me)
        End If
    End Sub

    Public Sub USB_DISCONNECT()
        If statusConnection Then
            Call HIDDLLInterface.DisconnectFromHID()
        End If
    End Sub

    Public Sub OnPlugged(ByVal pHandle As Integer)

        ' Only a device matching both IDs from USB_INIT is accepted, so USB_INIT must run before
        ' USB_CONNECT.
        If (HIDDLLInterface.hidGetVendorID(pHandle) = venID) And (HIDDLLInterface.hidGetProductID(pHandle) = prodID) Then
            myHandle = pHandle
            statusConnection = True
            RaiseEvent USB_CONNECTED()
        End If
    End Sub

    Public Sub OnUnplugged(ByVal pHandle As Integer)
        If (HIDDLLInterface.hidGetVendorID(pHandle) = venID) And (HIDDLLInterface.hidGetProductID(pHandle) = prodID) Then
            HIDDLLInterface.hidSetReadNotify(HIDDLLInterface.hidGetHandle(venID, prodID), False)
            statusConnection = False
            RaiseEvent USB_DISCONNECTED()
        End If
    End Sub

    Public Sub OnChanged()
        HIDDLLInterface.hidSetReadNotify(myHandle, True)
    End Sub


    Public Sub OnRead(ByVal pHandle As Integer)
        ' Stopping the watchdog first keeps a late tick from overwriting the reply status with
        ' RX_TIMEOUT.
        usbWD.Stop()

        Dim data() As Byte
        Dim cmd() As Byte
        Dim dataOnly() As Byte

        ReDim data(63)
        ReDim cmd(1)
        ReDim dataOnly(61)

        Dim rawData() As Byte = USB_Lib.Terminal.Recv(pHandle)
        If rawData Is Nothing Then
            rxSTAT = USB_RX_STATE.RX_ERR
            Return
        End If
        ' Skips raw byte 0, so rawData must hold at least 65 bytes.
        Array.Copy(rawData, 1, data, 0, 64)
        Array.Copy(data, 0, cmd, 0, 2)
        Array.Copy(data, 2, dataOnly, 0, 62)

        ' For example, with ID_CMD_ERR = 255, convCMD gives {255, 0}, so a reply starting 255, 0
        ' yields RX_ERR.
        If TSTeq(cmd, convCMD(ID_CMD_OK)) Then
            rxSTAT = USB_RX_STATE.RX_OK
        ElseIf TSTeq(cmd, convCMD(ID_CMD_ERR)) Then
            rxSTAT = USB_RX_STATE.RX_ERR
        Else
            rxSTAT = USB_RX_STATE.RX_OTHER
        End If

        RaiseEvent USB_RX(data)
        RaiseEvent USB_RX_CMD(cmd)
        RaiseEvent USB_RX_DATA(dataOnly)
    End Sub


    Public Function USB_GET_OutputReportLenght() As Integer
        Return HIDDLLInterface.hidGetOutputReportLength(myHandle)
    End Function

    Public Function USB_SEND(ByVal ID_CMD As UInt16, Optional ByVal txData() As Byte = Nothing) As USB_RX_STATE
        If txData Is Nothing Then
            ReDim txData(1)
            txData(0) = 0
            txData(1) = 0
        End If

        Dim txBuffer() As Byte
        ReDim txBuffer(62)
        ' Shorter data is zero-padded to 63 bytes, and anything beyond 63 bytes is dropped.
        Dim i As Integer = Math.Min(txData.Length, txBuffer.Length)
        Array.Copy(txData, 0, txBuffer, 0, i)

        Call USB_Lib.Terminal.Send(ID_CMD, txBuffer)
        Call wdSTART()
        ' DoEvents lets the timer tick and the read callback run on this thread. Without it, the
        ' loop would never end.
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until (rxSTAT <> USB_RX_STATE.RX_WAIT)
        Return rxSTAT
    End Function

    Public Function sendCMD(ByVal USB_COMMAND As UInt16) As USB_RX_STATE
        Dim rxSt As USB_RX_STATE = USB_SEND(USB_COMMAND)
        Return rxSt
    End Function

    Public Function convCMD(ByVal ID_CMD As UInt16) As Byte()
        Dim _CMD(1) As Byte
        ' Low byte first: 0x1234 becomes {0x34, 0x12}.
        _CMD(0) = CType(ID_CMD And 255, Byte)
        _CMD(1) = CType(ID_CMD >> 8 And 255, Byte)
        Return _CMD
    End Function

    Public Function TSTeq(ByVal ar1 As Array, ByVal ar2 As Array) As Boolean
        If ar1.Length <> ar2.Length Then
            Return False
        Else
            For i As Integer = 0 To ar1.Length - 1
                If ar1(i) <> ar2(i) Then Return False
            Next i
            Return True
        End If
    End Function

    Public Function getNUM(ByVal LSB As Byte, ByVal MSB As Byte) As Integer
        ' Inverse of convCMD: LSB 0x34 and MSB 0x12 give 4660 (0x1234).
        Return CInt(MSB) * 256 + CInt(LSB)
    End Function

    Public Sub wdTIMEOUT() Handles usbWD.Tick
        usbWD.Stop()
        rxSTAT = USB_RX_STATE.RX_TIMEOUT
    End Sub

    Public Sub wdSTART()
        ' RX_WAIT must be set before the timer starts, or USB_SEND's loop could exit on a stale
        ' status.
        rxSTAT = USB_RX_STATE.RX_WAIT
        usbWD.Start()
    End Sub

    WithEvents usbWD As New Timer

End Class
