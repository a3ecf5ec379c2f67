''' <summary>
''' Sends and reads HID reports: USB_INIT stores the vendor and product ID strings that Send passes
''' to hidWriteEx, so it must run first, while Recv reads through a handle into the shared BufferIn.
''' </summary>
Module Terminal


    Public BufferIn(64) As Byte
    Public BufferOut(64) As Byte

    Public Const BufferInSize As UInt16 = 64
    Public Const BufferOutSize As UInt16 = 64

    Public Enum ID_CMD
        ID_OK = 0
        ID_APPLICATION
        ID_VERSION
        ID_BUTTON_STATUS
        ID_POTENTIOMETER
        ID_WRITE_LED_LCD
        ID_WRITE_EV
        ID_ERR = &HFF
    End Enum


    Friend venID As String
    Friend prodID As String

    Public Sub USB_INIT(ByVal _venID As String, ByVal _prodID As String)
        venID = _venID
        prodID = _prodID
    End Sub

    Public Sub Send(ByVal idcmd As UInt16, ByVal payload() As Byte)
        Dim buffer(65) As Byte
        buffer(0) = 0
        ' The command ID goes low byte first, so 258 gives bytes 2 then 1.
        buffer(1) = idcmd And 255
        buffer(2) = (idcmd >> 8) And 255

        ' The payload needs at least 63 bytes, which fill buffer indices 3 to 65.
        For idx = 0 To 62
            buffer(idx + 3) = payload(idx)
        Next
        HIDDLLInterface.hidWriteEx(venID, prodID, buffer(0))

    End Sub

    Public Function Recv(ByVal pHandle As Integer) As Byte()
        Dim recvSize As UInt32
        If HIDDLLInterface.hidRead(pHandle, BufferIn(0)) Then
            recvSize = BufferIn(1) * 256 + BufferIn(2)
        Else
            Return Nothing
        End If
        ' Returns BufferIn itself, so the next Recv overwrites what the caller holds.
        Return BufferIn
    End Function


End Module
