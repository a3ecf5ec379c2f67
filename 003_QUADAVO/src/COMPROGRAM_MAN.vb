' Runs a project compile in a progress form and, unless only a compile was asked for, then writes
' the compiled tables to a USB device. The constructor validates the project and starts the
' Compiler. The Compiler's Increase events move the bar and log each step, and its Done event
' either closes the form or leaves it open for programming. After that, ask_options checks that
' the device answers, and program confirms that every table file exists before send_files writes
' them through store_tab in checklist order. Disposing the form is the shared signal that the run
' has ended, so each stage checks IsDisposed before going on.
Imports BEST_LIB
Imports BEST_LIB.Funzioni
Imports BEST_LIB.Strutture
Imports USB_LIB

Partial Class COMPROGRAM_MAN
#Region "MEMBRI"
    ''' <summary>
    ''' Declared WithEvents so that update_bar and compile_ended receive its Increase and Done
    ''' events once the constructor assigns it.
    ''' </summary>
    Private WithEvents COMP As Compiler
    ''' <summary>
    ''' True to stop after a successful compile; read by compile_ended and compile_and_program.
    ''' </summary>
    Private compileOnly As Boolean
#End Region

#Region "init"
    Sub New(ByVal compOnly As Boolean)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.Show()
        ' The bar range grows with the ECU count: with 3 ECUs it is 14 + 6 = 20, and every value
        ' later written to the bar must stay within it.
        progrSTATBAR.Maximum = 14 + 2 * ProjMan.ecu_count

        COMP = New Compiler

        ' Set before compiling because compile_ended reads it when Done fires.
        compileOnly = compOnly

        ' If validation fails, the form stays open showing the report and nothing is compiled.
        If Not check_valid() Then Exit Sub

        compile_and_program()
    End Sub
#End Region

#Region "funz"

#Region "valid"
    Private Function check_valid() As Boolean
        ' Each report line goes to the status text before the error box, so the user can read what
        ' failed.
        Dim chr As CheckReport = analyze()
        If Not chr.result Then
            Dim errm As String = ""
            For i As Integer = 0 To chr.report.Count - 1
                progrStatLab.AppendText(chr.report(i) + vbCrLf)
            Next
            MsgBox(GetMess(287), MsgBoxStyle.Critical)
        End If
        Return chr.result
    End Function
#End Region

#Region "compile"
    Private Sub compile_and_program()
        compile()

        ' Lets pending events run before IsDisposed is checked.
        Application.DoEvents()
        ' A failed compile (or compile-only success) has already disposed the form.
        If IsDisposed Then Exit Sub

        If Not compileOnly Then
            ' ask_options disposes the form when the device does not answer, and the next check
            ' catches that.
            ask_options()
            If IsDisposed Then Exit Sub
            MsgBox("Project compiled - starting program", MsgBoxStyle.Information)
            Dim pr As String = program()
            Application.DoEvents()
            ' program returns "OK" on success; otherwise it returns the missing-files message or
            ' the label of the table that failed.
            If pr.Contains("OK") Then
                MsgBox(GetMess(296), MsgBoxStyle.Information)
            Else
                MsgBox(GetMess(240), MsgBoxStyle.Critical)
            End If
            Dispose()
        End If
    End Sub

    Private Sub compile()
        Application.DoEvents()
        ' Starts from zero so the Increase events count up from the bottom of the range.
        progrSTATBAR.Value = 0

        COMP.compile()
    End Sub

    Private Sub update_bar(ByVal desc As String, ByVal i As Integer) Handles COMP.Increase
        Application.DoEvents()
        ' i must lie within the Maximum set in the constructor, or the ProgressBar throws.
        progrSTATBAR.Value = i
        progrStatLab.AppendText(desc + vbCrLf)
    End Sub

    ''' <summary>
    ''' On success without compileOnly, the form stays open and only the bar is reset, so
    ''' compile_and_program can go on to program the device; every other outcome sets DialogResult
    ''' and disposes the form.
    ''' </summary>
    Private Sub compile_ended(ByVal success As Boolean) Handles COMP.Done
        If success Then

            If compileOnly Then
                MsgBox(GetMess(40), MsgBoxStyle.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Dispose()
            End If
            progrSTATBAR.Value = 0
        Else
            MsgBox(GetMess(287), MsgBoxStyle.Critical)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Dispose()
        End If
    End Sub
#End Region

#Region "usb"

#Region "gets"
    Private Function get_serial() As UInt32
        Dim uts As USB_CTL.USB_RX_STATE
        ' Command &H23 answers with the serial in the first four bytes of usb_rx_data; 0 is
        ' returned when the answer is not RX_OK.
        uts = UsbManager.send_to_usb(&H23S, Nothing)
        If uts = USB_CTL.USB_RX_STATE.USB_RX_OK Then
            Return BitConverter.ToInt32(UsbManager.usb_rx_data, 0)
        End If
        Return 0
    End Function
    Private Function get_swkey_stat() As UInt16
        Dim uts As USB_CTL.USB_RX_STATE
        ' Same command as ask_options; the first two bytes hold the status, and &HFFFF marks a
        ' failed exchange.
        uts = UsbManager.send_to_usb(&H24S, Nothing)
        If uts = USB_CTL.USB_RX_STATE.USB_RX_OK Then
            Return BitConverter.ToUInt16(UsbManager.usb_rx_data, 0)
        End If
        Return &HFFFF
    End Function
#End Region

#Region "options"
    Private Sub ask_options()

        Dim connection_ok As Boolean
        Dim uts As USB_CTL.USB_RX_STATE

        connection_ok = True
        ' Only an RX_OK answer to command &H24 counts as a working connection; any other state
        ' shows an error and closes the form.
        uts = UsbManager.send_to_usb(&H24S, Nothing)
        If uts = USB_CTL.USB_RX_STATE.USB_RX_OK Then
            Dim tasti As Byte = UsbManager.usb_rx_data(0)
            Dim bitstatus_tasti As New BitArray(8, False)
            For i = 0 To 7
                If (tasti >> (i Mod 8) And &HFF) <> 0 Then bitstatus_tasti.Set(i, True)
            Next
        Else
            MsgBox(GetMess(42), MsgBoxStyle.Critical)
            connection_ok = False
        End If

        If Not connection_ok Then
            Me.Dispose()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Erases the table on the device, then sends one SAVE per row of t.rowLEN bytes. Every
    ''' command must answer RX_OK; the first other answer stops with False. Empty data only
    ''' erases. With updateBar the label goes to the report and the bar follows the rows sent.
    ''' </summary>
    Function store_tab(ByVal t As Compiler.tBINTABLE, ByVal data As Byte(), ByVal updateBar As Boolean) As Boolean
        Dim uts As USB_CTL.USB_RX_STATE
        ' Integer division drops a partial last row: 100 bytes with rowLEN 16 give 6 rows, and the
        ' last 4 bytes are not sent.
        Dim nrows As Integer = data.Length \ t.rowLEN

        If updateBar Then
            progrStatLab.AppendText(t.tabLAB + vbCrLf)
            progrSTATBAR.Value = 0
        End If

        ' The erase comes first, so a failure on a later row leaves the table partly written on
        ' the device.
        uts = UsbManager.send_to_usb(CShort(t.cmdERASE), Nothing)
        If uts <> USB_CTL.USB_RX_STATE.USB_RX_OK Then Return False

        For r As Integer = 0 To nrows - 1
            Dim row(t.rowLEN - 1) As Byte
            Array.Copy(data, r * t.rowLEN, row, 0, t.rowLEN)
            uts = UsbManager.send_to_usb(CShort(t.cmdSAVE), row)
            If uts <> USB_CTL.USB_RX_STATE.USB_RX_OK Then Return False
            ' Scales the rows sent to the bar range: with Maximum 20 and 6 rows, row 1 sets 20\6 =
            ' 3 and row 6 sets 120\6 = 20.
            If updateBar Then progrSTATBAR.Value = (r + 1) * progrSTATBAR.Maximum \ nrows
        Next

        Return True
    End Function
#End Region

#Region "program"
    Private Function program() As String
        ' These names serve both as file names under bin and as the Select Case keys in
        ' send_files, and their order is the writing order.
        Dim checklist() As String = {"tabSRC", "tabPE", "tabSLOTS", "tabSLU", "tabKBD", "tabADDR", "tabDAB"}
        Dim result As String


        ' Nothing is sent unless every file exists.
        If Not check_files(checklist) Then
            result = GetMess(235)
        Else
            result = send_files(checklist)
        End If

        Return result
    End Function

    Private Function check_files(ByVal checklist() As String) As Boolean
        Dim result As Boolean = True
        Dim temppath As String
        Dim is_present As Boolean
        For Each tc As String In checklist
            ' Builds the path projectDIR\bin\<name>.bin; the loop checks every name, and one
            ' missing file makes the result False.
            temppath = String.Format(projectDIR.FullName + "{0}{1}{2}", "\bin\", tc, ".bin")
            is_present = IO.File.Exists(temppath)
            result = result And is_present
        Next
        Return result
    End Function

    Function send_files(ByVal checklist() As String) As String
        Dim result As Boolean = True
        Dim updatebar As Boolean
        Dim return_s As String = "OK"

        ' Called once, before any table is written.
        timeMAN.setTIME()




        Dim temppath As String
        Dim tempdatfiles() As Byte

        ' Tables are written in checklist order, so a failure returns that table's label while the
        ' tables already written stay on the device.
        For Each tc As String In checklist
            temppath = String.Format(projectDIR.FullName + "{0}{1}{2}", "\bin\", tc, ".bin")
            tempdatfiles = IO.File.ReadAllBytes(temppath)

            Select Case tc
                Case "tabSRC"
                    ' True asks store_tab to log the table label and run the bar from zero for
                    ' this table.
                    updatebar = store_tab(compilerLIB.tabSRC, tempdatfiles, True)
                    If Not updatebar Then
                        Return compilerLIB.tabSRC.tabLAB
                    End If


                Case "tabSLOTS"
                    updatebar = store_tab(compilerLIB.tabSLOTS, tempdatfiles, True)
                    If Not updatebar Then
                        Return compilerLIB.tabSLOTS.tabLAB
                    End If


                Case "tabKBD"
                    updatebar = store_tab(compilerLIB.tabKBD, tempdatfiles, True)
                    If Not updatebar Then
                        Return compilerLIB.tabKBD.tabLAB
                    End If


                Case "tabADDR"
                    updatebar = store_tab(compilerLIB.tabADDR, tempdatfiles, True)
                    If Not updatebar Then
                        Return compilerLIB.tabADDR.tabLAB
                    End If


                Case "tabDAB"
                    updatebar = store_tab(compilerLIB.tabDAB, tempdatfiles, True)
                    If Not updatebar Then
                        Return compilerLIB.tabDAB.tabLAB
                    End If


                Case "tabSLU"
                    updatebar = store_tab(compilerLIB.tabSLU, tempdatfiles, True)
                    If Not updatebar Then
                        Return compilerLIB.tabSLU.tabLAB
                    End If

                Case "tabPE"
                    updatebar = store_tab(compilerLIB.tabPE, tempdatfiles, True)
                    If Not updatebar Then
                        Return compilerLIB.tabPE.tabLAB
                    End If


            End Select


            result = result And updatebar
        Next
        Return return_s
    End Function
#End Region
#End Region

End Class
