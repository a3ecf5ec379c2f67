' Compiles the loaded project into binary tables and writes them as .bin files, with hex text
' dumps for some of them. compile is the driver. It clears the shared compilerLIB tables, analyses
' the SLU, its slot modules, each ECU's modules, keyboards, system data and address book, then
' merges pointer-linked rows in AddLoopEntry. Next it writes each table to binDIR and reloads the
' written files through ObjManager. Each step raises Increase with a running step number, and Done
' reports whether the whole sequence finished without an exception.
Imports System
Imports System.IO
Imports BEST_LIB

Public Class Compiler


    ''' <summary>
    ''' Groups a row length, four USB command ids and a progress label; the constructor builds the
    ''' label by inserting tl into "Scrittura tabella {0} ...", so tl = "PE" gives "Scrittura
    ''' tabella PE ...".
    ''' </summary>
    Public Structure tBINTABLE
        Dim cmdREAD, cmdERASE, cmdSAVE, cmdCOUNT As USB_IO.USB_COMMAND_ID
        Dim rowLEN As Byte
        Dim tabLAB As String

        Public Sub New(ByVal rl As Byte, ByVal rd As USB_IO.USB_COMMAND_ID, ByVal er As USB_IO.USB_COMMAND_ID, ByVal sv As USB_IO.USB_COMMAND_ID, ByVal cn As USB_IO.USB_COMMAND_ID, ByVal tl As String)
            rowLEN = rl
            cmdREAD = rd
            cmdSAVE = sv
            cmdCOUNT = cn
            cmdERASE = er
            tabLAB = String.Format("Scrittura tabella {0} ...", tl)
        End Sub

    End Structure


    ''' <summary>
    ''' desc names the step now starting and value is its running step number; Done(True) follows
    ''' only a completed run, Done(False) any exception.
    ''' </summary>
    Public Event Increase(ByVal desc As String, ByVal value As Integer)
    Public Event Done(ByVal state As Boolean)



    Public Sub compile()
        Try

            ' k is incremented before every Increase, so the first event carries 1; each ECU adds
            ' three steps, so the final step number grows with the number of ECUs.
            Dim k As Integer = 0
            k += 1
            RaiseEvent Increase("Inizializzazione", k)

            ' Must run before any analysis, otherwise rows from an earlier compile stay in the
            ' shared tables.
            initTABLES()

            binDIR.Create()

            ' Only the text before the first colon is used, converted to Byte: "5:0" gives 5; a
            ' non-numeric or out-of-range value throws and ends in Done(False).
            Dim slu_addr As Byte = DEFAULT_SLU_ADDRESS.Split(":")(0)

            compilerSYSTEM.analyzeMANUALMSG(ProjMan.slu, slu_addr)

            k += 1
            RaiseEvent Increase("Analisi MZA/AB", k)

            compilerSLOT.analyzeZAC(ProjMan.zac_slu, slu_addr)

            k += 1
            RaiseEvent Increase("Analisi MML", k)

            compilerSLOT.analyzeMML(ProjMan.mml_slu, slu_addr)

            k += 1
            RaiseEvent Increase("Analisi MIU", k)

            compilerSLOT.analyzeMIU(ProjMan.miu_slu, slu_addr)

            ' For each ECU the order is ZAC, MIU, then MML, unlike the SLU's own ZAC, MML, MIU
            ' order above.
            For Each ecu In ProjMan.ecus

                k += 1
                RaiseEvent Increase("Analisi MZA/AB-EV8Z", k)

                compilerSLOT.analyzeZAC(ecu.zacs, slu_addr)

                k += 1
                RaiseEvent Increase("Analisi MIU-EV8Z", k)

                compilerSLOT.analyzeMIU(ecu.mius, slu_addr)

                k += 1
                RaiseEvent Increase("Analisi MML-EV8Z", k)

                compilerSLOT.analyzeMML(ecu.mmls, slu_addr)

            Next

            k += 1
            RaiseEvent Increase(GetMess(133), k)

            compilerKBD.analyzeKBD(ProjMan.kbds, slu_addr)

            'analisi SYSTEM needs to be executed as the last,
            'because of CODMENU and CODSCEN usage
            'its assignment must be made by taking into account the maximum number
            'of such elements for the specific SLU.

            'Since the codes are NOT managed in a object-context sense, the utilities
            'provided by BEST LIB cannot be reused, and thus the analysis cannot be shared
            'with SLOT and will be done in a separate procedure

            k += 1
            RaiseEvent Increase(GetMess(126), k)

            compilerSYSTEM.analyzeSLU(ProjMan.slu, slu_addr)

            k += 1
            RaiseEvent Increase("Analisi Rubrica", k)

            compilerSYSTEM.analyzeDAB(ProjMan.dab_entries)


            k += 1
            RaiseEvent Increase(GetMess(31), k)

            ' AddLoopEntry appends to the PE, ADDR and SRC tables and rewrites DAB rows, so it
            ' must finish before the save steps write those tables out.
            AddLoopEntry()
            saveHEXPEX()

            k += 1
            RaiseEvent Increase(GetMess(32), k)

            saveHEXADDR()

            k += 1
            RaiseEvent Increase(GetMess(33), k)

            saveHEXSRC()

            k += 1
            RaiseEvent Increase(GetMess(34), k)

            saveHEXSLU()

            k += 1
            RaiseEvent Increase(GetMess(35), k)

            saveHEXSLOT()

            k += 1
            RaiseEvent Increase(GetMess(36), k)

            saveHEXKBD()


            k += 1
            RaiseEvent Increase(GetMess(37), k)

            saveHEXDAB()

            ' Reads back the .bin files written above, so it must follow saveHEXPEX, saveHEXADDR,
            ' saveHEXSRC and saveHEXDAB.
            UpdateListaBinari()

            k += 1
            RaiseEvent Increase(GetMess(38), k)

            RaiseEvent Done(True)
        Catch ex As Exception
            ' Any exception from any step stops the sequence here; files already written by
            ' earlier save steps are left in binDIR.
            MsgBox(ex.ToString)
            RaiseEvent Done(False)
        End Try
    End Sub

    ''' <summary>
    ''' List tables are emptied and the byte-array tables replaced by empty arrays, so later
    ''' concatenation starts from zero length.
    ''' </summary>
    Public Sub initTABLES()
        compilerLIB.tablePE.Clear()
        compilerLIB.tableADDR.Clear()
        compilerLIB.tableDAB.Clear()
        compilerLIB.tableSRC.Clear()
        compilerLIB.tableKBD = New Byte() {}
        compilerLIB.tableSLU = New Byte() {}
        compilerLIB.tableSLOTS = New Byte() {}
    End Sub


    ''' <summary>
    ''' Rows are concatenated in list order, so row s starts at the summed length of rows 0..s-1:
    ''' with 32-byte rows, row 3 starts at byte 96.
    ''' </summary>
    Public Sub saveHEXADDR()
        ' Only the .txt dump is deleted; tabADDR.bin is overwritten by WriteAllBytes anyway.
        File.Delete(binDIR.FullName & "\tableADDR.txt")
        Dim riga As Byte()
        Dim tablebin As Byte() = New Byte() {}
        For s As Integer = 0 To compilerLIB.tableADDR.Count - 1
            riga = compilerLIB.tableADDR(s)
            tablebin = compilerLIB.ArrayConcat(tablebin, riga)
        Next
        File.WriteAllBytes(binDIR.FullName & "\tabADDR.bin", tablebin)
    End Sub

    Public Sub saveHEXPEX()
        ' The dump is built with AppendAllText, so the old file must go first or each compile
        ' would append to the previous run's text.
        File.Delete(binDIR.FullName & "\tablePE.txt")

        Dim riga As Byte()
        Dim tablebin As Byte() = New Byte() {}

        For s As Integer = 0 To compilerLIB.tablePE.Count - 1
            riga = compilerLIB.tablePE(s)
            ' Each row becomes its own hex block, with a line break after every 32 bytes.
            File.AppendAllText(binDIR.FullName & "\tablePE.txt", txtBYTEROW(32, riga))
            tablebin = compilerLIB.ArrayConcat(tablebin, riga)
        Next

        File.WriteAllBytes(binDIR.FullName & "\tabPE.bin", tablebin)

    End Sub


    ''' <summary>
    ''' Relinks the raw rows loaded in ObjManager into the compiled tables: each SRC row of type 6
    ''' gets its contact row copied into tablePE and its address row merged into tableADDR. Each DAB
    ''' row with a positive header gets its address merged the same way. Pointers inside the rows
    ''' are rewritten to the new table indexes.
    ''' </summary>
    Public Sub AddLoopEntry()
        Dim src_list As List(Of Byte()) = ObjManager.file_src
        Dim pex_list As List(Of Byte()) = ObjManager.file_pe
        Dim addr_list As List(Of Byte()) = ObjManager.file_addr
        Dim dab_list As List(Of Byte()) = ObjManager.file_dab

        Dim _src_row, _pex_row, _addr_row, _addr_tab, _dab_row As Byte()
        Dim _buffer2Byte(1), _contact2Byte(1), _addr2Byte(1), _pex_addr(1), _addr_addr(1) As Byte
        Dim _short_contact_ptr, _short_addr_ptr As Short
        Dim j, k As Integer
        Dim _exist As Boolean = False
        Dim _init_addr As Short = 0

        ' With no SRC rows the SRC pass is skipped and only the DAB pass runs.
        If Not src_list.Count > 0 Then
            GoTo dab_error
        End If

        'Compilazione file SRC
        For i = 0 To src_list.Count - 1

            _src_row = src_list.Item(i)

            ' Only rows whose byte 1 equals 6 are processed; the rest never reach tableSRC.
            If _src_row(1) = 6 Then
                'ricavo puntatore contatto
                _buffer2Byte(0) = _src_row(6)
                _buffer2Byte(1) = _src_row(7)
                ' Bytes 6 and 7 hold the contact row's index in pex_list, decoded in
                ' BitConverter's byte order.
                _short_contact_ptr = BitConverter.ToInt16(_buffer2Byte, 0)

                'prendo riga di contatto e aggiungo alla tabella rapporti incrociati
                _pex_row = pex_list.Item(_short_contact_ptr)
                tablePE.Add(_pex_row)

                'aggiorno puntatore contatto in file src
                _pex_addr = BitConverter.GetBytes(CShort(tablePE.Count - 1))
                ' The pointer now targets the copy's position in tablePE: if tablePE held 4 rows
                ' before the Add, it becomes 4, written as 04 00; the row array is edited in
                ' place.
                _src_row(6) = _pex_addr(0)
                _src_row(7) = _pex_addr(1)

                'ricavo puntatore Indirizzo
                _contact2Byte(0) = _src_row(8)
                _contact2Byte(1) = _src_row(9)
                ' FF FF marks a row with no address; it decodes to -1, and bytes 8 and 9 are then
                ' left unchanged.
                If _contact2Byte(0) = 255 And _contact2Byte(1) = 255 Then
                    _short_addr_ptr = -1
                Else
                    _short_addr_ptr = BitConverter.ToInt16(_contact2Byte, 0)
                End If

                'prendo riga di indirizzo e controllo se presente in tabella
                If _short_addr_ptr >= 0 Then
                    _addr_row = addr_list.Item(_short_addr_ptr)
                    ' Deduplicates addresses: a stored row counts as equal only when all 32
                    ' compared bytes match, and then its index is reused instead of adding a copy.
                    For j = 0 To tableADDR.Count - 1
                        _addr_tab = tableADDR(j)
                        k = 0
                        _exist = False
                        For t = 0 To _addr_tab.Count - 1
                            If _addr_tab(t) = _addr_row(t) Then
                                k += 1
                            End If
                        Next
                        ' Example: if stored row 2 matches on all 32 bytes, _init_addr becomes 2
                        ' and the pointer is written as 02 00.
                        If k = 32 Then
                            _init_addr = j
                            _exist = True
                            Exit For
                        End If
                    Next

                    If Not _exist Then
                        tableADDR.Add(_addr_row)
                        'se non è già presente lo aggiungo
                        'aggiorno puntatore contatto in file src
                        _addr2Byte = BitConverter.GetBytes(CShort(tableADDR.Count - 1))
                        _src_row(8) = _addr2Byte(0)
                        _src_row(9) = _addr2Byte(1)
                    Else
                        _addr2Byte = BitConverter.GetBytes(_init_addr)
                        _src_row(8) = _addr2Byte(0)
                        _src_row(9) = _addr2Byte(1)
                    End If
                End If
                ' The row is appended whether or not it had an address pointer.
                tableSRC.Add(_src_row)
            End If
        Next

dab_error:
        ' This pass shares tableADDR with the SRC pass, so a DAB row can reuse an address added
        ' for an SRC row.
        If dab_list.Count > 0 Then

            'Compilazione file DAB
            For i = 0 To dab_list.Count - 1

                _dab_row = dab_list.Item(i)

                _addr_addr(0) = _dab_row(0)
                _addr_addr(1) = _dab_row(1)

                ' Rows whose first two bytes decode to zero or a negative value are skipped and
                ' keep their entry in tableDAB unchanged.
                If BitConverter.ToInt16(_addr_addr, 0) > 0 Then
                    'ricavo puntatore Indirizzo
                    _contact2Byte(0) = _dab_row(2)
                    _contact2Byte(1) = _dab_row(3)
                    ' Bytes 2 and 3 are the address pointer here, with the same FF FF meaning no
                    ' address.
                    If _contact2Byte(0) = 255 And _contact2Byte(1) = 255 Then
                        _short_addr_ptr = -1
                    Else
                        _short_addr_ptr = BitConverter.ToInt16(_contact2Byte, 0)
                    End If

                    'prendo riga di indirizzo e controllo se presente in tabella
                    If _short_addr_ptr >= 0 Then
                        _addr_row = addr_list.Item(_short_addr_ptr)
                        For j = 0 To tableADDR.Count - 1
                            _addr_tab = tableADDR(j)
                            k = 0
                            _exist = False
                            For t = 0 To _addr_tab.Count - 1
                                If _addr_tab(t) = _addr_row(t) Then
                                    k += 1
                                End If
                            Next
                            If k = 32 Then
                                _init_addr = j
                                _exist = True
                                Exit For
                            End If
                        Next

                        If Not _exist Then
                            tableADDR.Add(_addr_row)
                            'se non è già presente lo aggiungo
                            'aggiorno puntatore indirizzo in file dab
                            _addr2Byte = BitConverter.GetBytes(CShort(tableADDR.Count - 1))
                            _dab_row(2) = _addr2Byte(0)
                            _dab_row(3) = _addr2Byte(1)
                        Else
                            _addr2Byte = BitConverter.GetBytes(_init_addr)
                            _dab_row(2) = _addr2Byte(0)
                            _dab_row(3) = _addr2Byte(1)
                        End If
                    End If
                    ' Replaces the entry at the same index i, so tableDAB must already hold an
                    ' entry at every index processed.
                    tableDAB(i) = _dab_row

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reloads ObjManager from the PE, ADDR, SRC and DAB .bin files only; the SLU, SLOTS and KBD
    ''' files are not read back.
    ''' </summary>
    Public Sub UpdateListaBinari()
        ObjManager.initListBinary()
        ObjManager.fillPE(binDIR.FullName & "\tabPE.bin")
        ObjManager.fillADDR(binDIR.FullName & "\tabADDR.bin")
        ObjManager.fillSRC(binDIR.FullName & "\tabSRC.bin")
        ObjManager.fillDAB(binDIR.FullName & "\tabDAB.bin")
    End Sub

    ''' <summary>
    ''' Same concatenation as tabADDR.bin, but no text dump is written, only the old one deleted.
    ''' </summary>
    Public Sub saveHEXDAB()
        File.Delete(binDIR.FullName & "\tableDAB.txt")

        Dim riga As Byte()
        Dim _tablebin As Byte() = New Byte() {}

        For s As Integer = 0 To compilerLIB.tableDAB.Count - 1
            riga = compilerLIB.tableDAB(s)
            _tablebin = compilerLIB.ArrayConcat(_tablebin, riga)
        Next

        File.WriteAllBytes(binDIR.FullName & "\tabDAB.bin", _tablebin)

    End Sub

    ''' <summary>
    ''' tableSLOTS is already one byte array, so it is dumped as a single block with 32 bytes per
    ''' line and written unchanged.
    ''' </summary>
    Public Sub saveHEXSLOT()
        File.Delete(binDIR.FullName & "\tableSLOTS.txt")
        Dim table As Byte() = compilerLIB.tableSLOTS
        File.AppendAllText(binDIR.FullName & "\tableSLOTS.txt", txtBYTEROW(32, compilerLIB.tableSLOTS))
        File.WriteAllBytes(binDIR.FullName & "\tabSLOTS.bin", table)
    End Sub
    Public Sub saveHEXSLU()
        File.Delete(binDIR.FullName & "\tableSLU.txt")
        Dim table As Byte() = compilerLIB.tableSLU
        ' The SLU dump breaks lines every 204 bytes instead of 32.
        File.AppendAllText(binDIR.FullName & "\tableSLU.txt", txtBYTEROW(204, compilerLIB.tableSLU))
        File.WriteAllBytes(binDIR.FullName & "\tabSLU.bin", table)
    End Sub

    ''' <summary>
    ''' Deletes the old text dump but writes only the binary file.
    ''' </summary>
    Public Sub saveHEXKBD()
        File.Delete(binDIR.FullName & "\tableKBD.txt")
        Dim table As Byte() = compilerLIB.tableKBD
        File.WriteAllBytes(binDIR.FullName & "\tabKBD.bin", table)
    End Sub

    Public Sub saveHEXSRC()
        File.Delete(binDIR.FullName & "\tableSRC.txt")

        Dim riga As Byte()
        Dim tablebin As Byte() = New Byte() {}

        For s As Integer = 0 To compilerLIB.tableSRC.Count - 1
            riga = compilerLIB.tableSRC(s)
            tablebin = compilerLIB.ArrayConcat(tablebin, riga)
        Next

        File.WriteAllBytes(binDIR.FullName & "\tabSRC.bin", tablebin)

    End Sub

    ''' <summary>
    ''' Formats bytes as two-digit uppercase hex with a line break after every j bytes and one more
    ''' at the end: j = 2 and {0A, FF, 01} give "0AFF", a break, "01", a break. A length that is a
    ''' multiple of j ends with two breaks.
    ''' </summary>
    Public Function txtBYTEROW(ByVal j As Integer, ByVal row As Byte()) As String
        Dim hexstring As String = ""
        Dim row_cnt As Integer = j
        For b As Integer = 0 To row.Length - 1
            row_cnt -= 1
            hexstring &= Hex(row(b)).PadLeft(2, "0")
            If row_cnt = 0 Then
                hexstring &= vbCrLf
                row_cnt = j
            End If
        Next
        Return hexstring & vbCrLf
    End Function

End Class
