' Synchronises a USB device clock with the PC. Construction reads the device time into locDATA,
' shows it in Label1, then writes the current PC time back. AlertData offers the same write after
' a yes/no prompt.
Imports BEST_LIB


Public Class timeMAN
    Dim locDATA As Date

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        pollTIME()
        Label1.Text = locDATA.ToString
        setTIME()
    End Sub

    Public Sub pollTIME()
        ' The device answers with the same 8 bytes that setTIME sends.
        If UsbManager.send_to_usb(USB_IO.USB_COMMAND_ID.ID_READ_TIME) = USB_LIB.USB_CTL.USB_RX_STATE.RX_OK Then
            ' If the read fails, locDATA keeps its earlier value, which is the default Date on the
            ' first call.
            locDATA = extractTime(UsbManager.usb_rx_data, 0)
        End If
    End Sub

    Public Sub tellOK()
        MsgBox(GetMess(127), vbInformation)
    End Sub

    Public Sub AlertData()
        If MsgBox(GetMess(128), vbYesNo + vbQuestion) = vbYes Then

            setTIME()
        End If
    End Sub

    Public Sub setTIME()
        ' Uses eight bytes, indexes 0 to 7: second, minute, hour, the .NET DayOfWeek (Sunday = 0),
        ' day and month, then the year in two bytes from convNUM.
        Dim arr(7) As Byte
        Dim curTIME As Date = Now
        arr(0) = curTIME.Second
        arr(1) = curTIME.Minute
        arr(2) = curTIME.Hour
        arr(3) = curTIME.DayOfWeek
        arr(4) = curTIME.Day
        arr(5) = curTIME.Month
        Array.Copy(convNUM(curTIME.Year), 0, arr, 6, 2)
        UsbManager.send_to_usb(33, arr)
    End Sub

End Class
