' STAND-IN: replaces the Windows HID DLL behind HIDDLLInterface, which drives the real SLU over USB.
' It is a plain simulated device, not the device: one unit is always plugged in, it answers each
' output report with one input report, and it keeps its state in a folder (environment variable
' QUADAVO_DEVICE, else <temp>/quadavo_device):
'   serial      decimal serial number (command 35; written as 1234567 when missing)
'   options     decimal option bits (command 36; 0 = no software option unlocked)
'   time.bin    the 8 time bytes last set (command 33); command 34 answers them advanced by the
'               time since the file was written (the machine's time when it was never set)
'   log.bin     the event log, 32-byte records, one per page (command 38)
'   EP/DP/AB/EV/SC/KB/SLU_CFG.bin   the tables, rows appended by the table commands 6-32
' Command 37 (software-key unlock) is always refused.
Imports System.IO
Imports System.Runtime.CompilerServices

Module HIDDLLInterface

    Private Const DEVICE_HANDLE As Integer = 1
    Private host As Object
    Private readNotify As Boolean
    Private reply(64) As Byte
    Private WithEvents replyTimer As New Timer With {.Interval = 1}

    ' Row length of each table the device stores (table name, length), by command group.
    Private ReadOnly tables() As String = {"EP", "DP", "AB", "EV", "SC", "KB"}
    Private ReadOnly rowLens() As Integer = {32, 32, 4, 16, 32, 32}
    Private Const SLU_ROW As Integer = 34

    Function device_dir() As DirectoryInfo
        Dim p As String = Environment.GetEnvironmentVariable("QUADAVO_DEVICE")
        If String.IsNullOrEmpty(p) Then p = Path.Combine(Path.GetTempPath(), "quadavo_device")
        Return Directory.CreateDirectory(p)
    End Function

    Private Function state_file(ByVal name As String) As String
        Return Path.Combine(device_dir().FullName, name)
    End Function

    Function ConnectToHID(ByVal h As Object) As Boolean
        host = h
        ' Read notices are on before the plugged handler talks to the device, as when the DLL's
        ' change notice is handled while that handler waits for its first answer.
        host.OnChanged()
        host.OnPlugged(DEVICE_HANDLE)
        Return True
    End Function

    Function DisconnectFromHID() As Boolean
        If host IsNot Nothing Then host.OnUnplugged(DEVICE_HANDLE)
        host = Nothing
        Return True
    End Function

    ' The device reports the ids it was asked for.
    Function hidGetVendorID(ByVal h As Integer) As Integer
        Return CInt(Terminal.venID)
    End Function

    Function hidGetProductID(ByVal h As Integer) As Integer
        Return CInt(Terminal.prodID)
    End Function

    Function hidGetHandle(ByVal vid As Integer, ByVal pid As Integer) As Integer
        Return DEVICE_HANDLE
    End Function

    Sub hidSetReadNotify(ByVal h As Integer, ByVal value As Boolean)
        readNotify = value
    End Sub

    Function hidGetOutputReportLength(ByVal h As Integer) As Integer
        Return 65
    End Function

    ' data is the first byte of the 66-byte output report: [0] report id, [1..2] command LE, [3..65] payload.
    Function hidWriteEx(ByVal vid As Integer, ByVal pid As Integer, ByRef data As Byte) As Boolean
        Dim report(65) As Byte
        Unsafe.CopyBlock(report(0), data, 66)
        Dim payload(62) As Byte
        Array.Copy(report, 3, payload, 0, 63)
        Dim answer() As Byte = Nothing
        Dim ok As Boolean = execute(report(1) + report(2) * 256, payload, answer)
        Array.Clear(reply, 0, reply.Length)
        reply(1) = If(ok, CByte(0), CByte(&HFF))
        If answer IsNot Nothing Then Array.Copy(answer, 0, reply, 3, Math.Min(answer.Length, 62))
        ' The answer arrives after hidWriteEx returns, as a real device's does.
        replyTimer.Start()
        Return True
    End Function

    Private Sub deliver() Handles replyTimer.Tick
        replyTimer.Stop()
        If host IsNot Nothing And readNotify Then host.OnRead(DEVICE_HANDLE)
    End Sub

    Function hidRead(ByVal h As Integer, ByRef data As Byte) As Boolean
        Unsafe.CopyBlock(data, reply(0), 65)
        Return True
    End Function

    Private Function execute(ByVal cmd As Integer, ByVal payload() As Byte, ByRef answer() As Byte) As Boolean
        Dim index As Integer = BitConverter.ToUInt16(payload, 0)
        Select Case cmd
            Case 6 To 29
                Dim name As String = tables((cmd - 6) \ 4) & ".bin"
                Return table_command((cmd - 6) Mod 4, name, rowLens((cmd - 6) \ 4), payload, index, answer)
            Case 30
                Return table_command(2, "SLU_CFG.bin", SLU_ROW, payload, index, answer)
            Case 31
                Return table_command(1, "SLU_CFG.bin", SLU_ROW, payload, index, answer)
            Case 32
                Return table_command(3, "SLU_CFG.bin", SLU_ROW, payload, index, answer)
            Case 33
                File.WriteAllBytes(state_file("time.bin"), payload.Take(8).ToArray())
                Return True
            Case 34
                answer = read_clock()
                Return True
            Case 35
                If Not File.Exists(state_file("serial")) Then File.WriteAllText(state_file("serial"), "1234567")
                answer = BitConverter.GetBytes(CInt(File.ReadAllText(state_file("serial")).Trim()))
                Return True
            Case 36
                Dim opts As Integer = 0
                If File.Exists(state_file("options")) Then opts = CInt(File.ReadAllText(state_file("options")).Trim())
                answer = BitConverter.GetBytes(CUShort(opts))
                Return True
            Case 38
                Dim log() As Byte = If(File.Exists(state_file("log.bin")), File.ReadAllBytes(state_file("log.bin")), New Byte() {})
                answer = New Byte(33) {}
                answer(0) = payload(0) : answer(1) = payload(1)
                If (index + 1) * 32 <= log.Length Then
                    Array.Copy(log, index * 32, answer, 2, 32)
                Else
                    answer(2) = &HFF
                End If
                Return True
            Case Else
                ' 37 (unlock) and every command the device does not know are refused.
                Return False
        End Select
    End Function

    ' The device's clock in the layout of command 33: sec, min, hour, weekday, day, month, year (2 bytes LE).
    Private Function read_clock() As Byte()
        Dim t As Date = Now
        Dim f As String = state_file("time.bin")
        If File.Exists(f) Then
            Dim b() As Byte = File.ReadAllBytes(f)
            t = New Date(BitConverter.ToUInt16(b, 6), b(5), b(4), b(2), b(1), b(0)) + (Now - File.GetLastWriteTime(f))
        End If
        Dim answer() As Byte = {CByte(t.Second), CByte(t.Minute), CByte(t.Hour), CByte(t.DayOfWeek), CByte(t.Day), CByte(t.Month), 0, 0}
        Array.Copy(BitConverter.GetBytes(CUShort(t.Year)), 0, answer, 6, 2)
        Return answer
    End Function

    ' op: 0 count, 1 save (append a row), 2 erase, 3 read the row at index.
    Private Function table_command(ByVal op As Integer, ByVal name As String, ByVal rowLen As Integer,
                                   ByVal payload() As Byte, ByVal index As Integer, ByRef answer() As Byte) As Boolean
        Dim fname As String = state_file(name)
        Dim rows() As Byte = If(File.Exists(fname), File.ReadAllBytes(fname), New Byte() {})
        Select Case op
            Case 0
                answer = BitConverter.GetBytes(CUShort(rows.Length \ rowLen))
            Case 1
                Using fs As New FileStream(fname, FileMode.Append)
                    fs.Write(payload, 0, rowLen)
                End Using
            Case 2
                File.WriteAllBytes(fname, New Byte() {})
            Case 3
                If (index + 1) * rowLen > rows.Length Then Return False
                answer = rows.Skip(index * rowLen).Take(rowLen).ToArray()
        End Select
        Return True
    End Function

End Module
