' Unlocks a software key on a USB-connected device from a 20-character code typed into four
' 5-character fields. The click handler joins the fields, convert_serial_number turns the code
' back into four bytes, and the number they form is split into a flag and a seven-digit serial.
' prepare_key scrambles these, and the result is sent as command 37 through UsbManager.
' generate_serial_number is the encoding that convert_serial_number reverses, and invert_key
' undoes prepare_key's scrambling. The TextChanged handlers move focus from field to field as each
' one fills.
Imports BEST_LIB
Imports BEST_LIB.Funzioni

Public Class SWKEY_CFG

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Encodes four bytes as 20 characters from the 36-symbol alphabet 0-9, A-Z, in four groups of
    ''' five, where a character's value is its index in serialChars. The fifth character of each
    ''' group hides one byte's high part, Int(b/36), offset by the group's running sum so it can be
    ''' rebuilt. Example: serial(0)=100 gives 'S' first (100 Mod 36 = 28), and the fifth character
    ''' is (2 + chk1) Mod 36.
    ''' </summary>
    Function generate_serial_number(ByVal serial As Byte()) As String
        Dim serialChars As List(Of Char) = New List(Of Char)
        For i As Integer = Asc("0") To Asc("9")
            serialChars.Add(Chr(i))
        Next
        For i As Integer = Asc("A") To Asc("Z")
            serialChars.Add(Chr(i))
        Next
        Dim serial_number As String = ""
        Dim tmp As UInt16 = 0
        Dim chk1 As Integer = 0
        Dim chk2 As Integer = 0
        Dim chk3 As Integer = 0
        Dim chkL As Integer = 0

        'First 4 characters
        tmp = serial(0) Mod 36
        chk1 += tmp
        serial_number += serialChars(tmp)

        tmp = serial(1) Mod 36
        chk1 += tmp
        serial_number += serialChars(tmp)

        tmp = serial(2) Mod 36
        chk1 += tmp
        serial_number += serialChars(tmp)

        tmp = serial(3) Mod 36
        chk1 += tmp
        serial_number += serialChars(tmp)

        tmp = (Int(serial(0) / 36) + chk1) Mod 36
        serial_number += serialChars(tmp)

        'Second 4 characters
        tmp = (serial(0) + serial(1)) Mod 36
        chk2 += tmp
        serial_number += serialChars(tmp)

        tmp = (serial(1) + serial(2)) Mod 36
        chk2 += tmp
        serial_number += serialChars(tmp)

        tmp = (serial(2) + serial(3)) Mod 36
        chk2 += tmp
        serial_number += serialChars(tmp)

        tmp = (serial(3) + serial(0)) Mod 36
        chk2 += tmp
        serial_number += serialChars(tmp)

        tmp = (Int(serial(1) / 36) + chk2) Mod 36
        serial_number += serialChars(tmp)

        'Third 4 characters
        tmp = (serial(1) + serial(3)) Mod 36
        chk3 += tmp
        serial_number += serialChars(tmp)

        tmp = (serial(0) + serial(2)) Mod 36
        chk3 += tmp
        serial_number += serialChars(tmp)

        tmp = (serial(0) + serial(1) + serial(2)) Mod 36
        chk3 += tmp
        serial_number += serialChars(tmp)

        tmp = (serial(1) + serial(2) + serial(3)) Mod 36
        chk3 += tmp
        serial_number += serialChars(tmp)

        tmp = (Int(serial(2) / 36) + chk3) Mod 36
        serial_number += serialChars(tmp)

        'Checksum 4 characters
        tmp = chk1 Mod 36
        chkL += tmp
        serial_number += serialChars(tmp)

        tmp = chk2 Mod 36
        chkL += tmp
        serial_number += serialChars(tmp)

        tmp = chk3 Mod 36
        chkL += tmp
        serial_number += serialChars(tmp)

        ' The fourth checksum character is 35 minus the total of the three group sums Mod 36, so
        ' it always falls in 0-35.
        tmp = (35 - ((chk1 + chk2 + chk3) Mod 36))
        chkL += tmp
        serial_number += serialChars(tmp)

        ' The last character carries serial(3)'s high part, offset by the sum of the four checksum
        ' characters.
        tmp = (Int(serial(3) / 36) + chkL) Mod 36
        serial_number += serialChars(tmp)

        Return serial_number
    End Function

    ''' <summary>
    ''' Only flag 0 has a message; any other value shows "---".
    ''' </summary>
    Function flag_name(ByVal idFlag As Byte) As String
        Select Case idFlag
            Case 0
                Return Funzioni.GetMess(147)
            Case Else
                Return "---"
        End Select
    End Function

    ''' <summary>
    ''' Reverses generate_serial_number. For each group, the fifth character minus the sum of the
    ''' first four, Mod 36, gives the byte's high part, and its low part is read from characters 0-3
    ''' of the code. Example: 'S' at position 0 with high part 2 gives 2*36+28 = 100. Only the
    ''' characters 0-9 and A-Z are keys of the table.
    ''' </summary>
    Function convert_serial_number(ByVal keystring As String) As Byte()
        Dim serialChars As Hashtable = New Hashtable
        For i As Integer = Asc("0") To Asc("9")
            serialChars.Add(Chr(i), i - Asc("0"))
        Next
        For i As Integer = Asc("A") To Asc("Z")
            serialChars.Add(Chr(i), i - Asc("A") + 10)
        Next
        Dim chk As Integer = 0
        Dim serial(3) As Byte
        Dim word As Integer = 0
        'first 5 characters
        chk = serialChars(keystring(0))
        chk += serialChars(keystring(1))
        chk += serialChars(keystring(2))
        chk += serialChars(keystring(3))
        chk = chk Mod 36
        chk = (serialChars(keystring(4)) - chk) Mod 36
        ' VB Mod keeps the sign of the dividend, so adding 36 and taking Mod again brings a
        ' negative difference into 0-35.
        chk += 36
        chk = chk Mod 36
        word += (chk * 36)
        word += serialChars(keystring(0))
        ' Assigning to Byte throws OverflowException when word exceeds 255, for example high part
        ' 7 with a low part of 4 or more.
        serial(0) = word
        'second 5 characters
        chk = 0
        word = 0
        chk = serialChars(keystring(5))
        chk += serialChars(keystring(6))
        chk += serialChars(keystring(7))
        chk += serialChars(keystring(8))
        chk = chk Mod 36
        chk = (serialChars(keystring(9)) - chk) Mod 36
        chk += 36
        chk = chk Mod 36
        word += (chk * 36)
        ' The low part comes from character 1, not 5, matching generate_serial_number, which
        ' writes serial(1) Mod 36 at index 1.
        word += serialChars(keystring(1))
        serial(1) = word
        'third 5 characters
        chk = 0
        word = 0
        chk = serialChars(keystring(10))
        chk += serialChars(keystring(11))
        chk += serialChars(keystring(12))
        chk += serialChars(keystring(13))
        chk = chk Mod 36
        chk = (serialChars(keystring(14)) - chk) Mod 36
        chk += 36
        chk = chk Mod 36
        word += (chk * 36)
        word += serialChars(keystring(2))
        serial(2) = word
        'last 5 characters
        chk = 0
        word = 0
        chk = serialChars(keystring(15))
        chk += serialChars(keystring(16))
        chk += serialChars(keystring(17))
        chk += serialChars(keystring(18))
        chk = chk Mod 36
        chk = (serialChars(keystring(19)) - chk) Mod 36
        chk += 36
        chk = chk Mod 36
        word += (chk * 36)
        word += serialChars(keystring(3))
        serial(3) = word
        Return serial
    End Function

    ''' <summary>
    ''' Connects, sends the key as command 37 and returns the first two reply bytes as a UInt16, or
    ''' 65535 when the receive state is non-zero.
    ''' </summary>
    Function send_key(ByVal keyByte As Byte()) As UInt16
        UsbManager.connect()
        Dim send_res As USB_LIB.USB_CTL.USB_RX_STATE
        send_res = UsbManager.send_to_usb(37, keyByte)
        If send_res = 0 Then
            Return BitConverter.ToUInt16(UsbManager.usb_rx_data, 0)
        Else
            Return &HFFFF
        End If
    End Function

    ''' <summary>
    ''' Changes the passed array in place by XORing byte 3 with byte 2 and byte 1 with &amp;HFF.
    ''' Applying it twice restores the input. On prepare_key's output it recovers the flags in byte
    ''' 3, because serials below 10,000,000 leave that byte zero.
    ''' </summary>
    Function invert_key(ByVal swkey As Byte()) As Byte()
        swkey(3) = swkey(3) Xor swkey(2)
        swkey(1) = swkey(1) Xor &HFF
        Return swkey
    End Function

    ''' <summary>
    ''' Takes the serial's four bytes in BitConverter order, stores flags XOR byte 2 in byte 3 and
    ''' inverts byte 1.
    ''' </summary>
    Function prepare_key(ByVal serial As Integer, ByVal flags As Byte) As Byte()
        Dim binvalue As Byte() = BitConverter.GetBytes(serial)
        binvalue(3) = flags Xor binvalue(2)
        binvalue(1) = binvalue(1) Xor &HFF
        Return binvalue
    End Function

    Private Sub UNL_BUT_Click(sender As Object, e As EventArgs) Handles UNL_BUT.Click
        Try
            Dim flag As Byte
            Dim serial As Byte()
            Dim serial_val As Integer
            Dim SWKEY_S As String = ""
            ' Each field is left-padded with zeros to five characters, so a short entry still
            ' lands in its own group of five.
            SWKEY_S = PWD_0.Text.PadLeft(5, "0"c) + PWD_1.Text.PadLeft(5, "0"c) + PWD_2.Text.PadLeft(5, "0"c) + PWD_3.Text.PadLeft(5, "0"c)
            SWKEY_S = SWKEY_S.PadLeft(20, "0"c)
            serial = convert_serial_number(SWKEY_S)
            serial_val = BitConverter.ToUInt32(serial, 0)
            ' The "/" operator is floating division and the Byte assignment rounds the result.
            ' Example: 161,234,567 gives 16.12 - 16, so flag 0, and the Mod below keeps 1,234,567.
            ' A quotient that rounds outside 0-255 throws and ends in the Catch.
            flag = (serial_val / 10000000) - 16
            serial_val = serial_val Mod 10000000
            Dim tempByte As Byte() = prepare_key(serial_val, flag)
            Dim send_res As USB_LIB.USB_CTL.USB_RX_STATE
            send_res = UsbManager.send_to_usb(37, tempByte)
            ' A receive state of 0 means success, and the message then names the flag through
            ' flag_name.
            If send_res = 0 Then
                MsgBox(String.Format("{0}: {1}", Funzioni.GetMess(292) + ": ", flag_name(flag)), MsgBoxStyle.Information)
            Else
                MsgBox(Funzioni.GetMess(234))
            End If
        Catch ex As Exception
            ' Any exception, including an overflow in the byte or flag conversions, shows message
            ' 291.
            MsgBox(Funzioni.GetMess(291), MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' When a field reaches five characters, focus moves to the next field with its text selected,
    ''' so typing replaces it; the last field moves focus to the unlock button.
    ''' </summary>
    Private Sub PWD_0_TextChanged(sender As Object, e As EventArgs) Handles PWD_0.TextChanged
        If PWD_0.Text.Length = 5 Then
            PWD_1.Focus()
            PWD_1.SelectAll()
        End If
    End Sub

    Private Sub PWD_1_TextChanged(sender As Object, e As EventArgs) Handles PWD_1.TextChanged
        If PWD_1.Text.Length = 5 Then
            PWD_2.Focus()
            PWD_2.SelectAll()
        End If
    End Sub

    Private Sub PWD_2_TextChanged(sender As Object, e As EventArgs) Handles PWD_2.TextChanged
        If PWD_2.Text.Length = 5 Then
            PWD_3.Focus()
            PWD_3.SelectAll()
        End If
    End Sub

    Private Sub PWD_3_TextChanged(sender As Object, e As EventArgs) Handles PWD_3.TextChanged
        If PWD_3.Text.Length = 5 Then
            UNL_BUT.Focus()
        End If
    End Sub
End Class
