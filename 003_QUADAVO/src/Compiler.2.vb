' Builds the binary tables for the device and writes them to disk, reporting progress through
' events. compile drives the whole pass: it empties the shared tables, runs the analyze routines
' that fill them from ProjMan, and calls AddLoopEntry to add entries taken from ObjManager's
' lists. It then writes each table to a .bin file in binDIR, with hex text dumps for some, and has
' ObjManager reload four of those files. The table order matters, because AddLoopEntry rewrites
' index fields inside SRC and DAB rows to point at rows it appends to tablePE and tableADDR.
Imports BEST_LIB.Funzioni

Public Class Compiler
    ''' <summary>
    ''' Groups the USB command ids for reading, erasing, saving and counting one table with its row
    ''' length and a progress label.
    ''' </summary>
    Public Structure tBINTABLE
        Dim cmdREAD As BEST_LIB.USB_IO.USB_COMMAND_ID
        Dim cmdERASE As BEST_LIB.USB_IO.USB_COMMAND_ID
        Dim cmdSAVE As BEST_LIB.USB_IO.USB_COMMAND_ID
        Dim cmdCOUNT As BEST_LIB.USB_IO.USB_COMMAND_ID
        Dim rowLEN As Byte
        Dim tabLAB As String

        ''' <summary>
        ''' The parameters come in the order read, erase, save, count, which differs from the order
        ''' the fields are declared in.
        ''' </summary>
        Sub New(ByVal rl As Byte, ByVal rd As BEST_LIB.USB_IO.USB_COMMAND_ID, _
                ByVal er As BEST_LIB.USB_IO.USB_COMMAND_ID, ByVal sv As BEST_LIB.USB_IO.USB_COMMAND_ID, _
                ByVal cn As BEST_LIB.USB_IO.USB_COMMAND_ID, ByVal tl As String)
            rowLEN = rl
            cmdREAD = rd
            cmdSAVE = sv
            cmdCOUNT = cn
            cmdERASE = er
            tabLAB = String.Format("Scrittura tabella {0} ...", tl)
        End Sub

    End Structure

    ''' <summary>
    ''' Increase carries a step label and a running step number, and Done reports whether the whole
    ''' pass finished without an exception.
    ''' </summary>
    Public Event Increase(ByVal desc As String, ByVal value As Integer)
    Public Event Done(ByVal state As Boolean)

    ''' <summary>
    ''' The step counter grows by two for each ECU, so the last Increase reports 14 + 2 ×
    ''' ecus.count; with 2 ECUs it ends at 18.
    ''' </summary>
    Public Sub compile()
        Try
            Dim pddest As Byte
            Dim c As Integer = 0

            c += 1
            RaiseEvent Increase("Inizializzazione", c)

            ' This must run before any analyze call, because the analyzers add to the shared
            ' tables rather than replacing them.
            initTABLES()
            binDIR.Create()

            ' Takes the text before the first ':' of the default SLU address as a byte; a
            ' non-numeric value or one above 255 throws and ends in Done(False).
            pddest = CByte(BEST_LIB.BEST_H.DEFAULT_SLU_ADDRESS.Split(":")(0))
            analyzeMANUALMSG(ProjMan.slu, pddest)

            c += 1
            RaiseEvent Increase("Analisi MZA/AB", c)
            analyzeZAC(ProjMan.zac_slu, pddest)


            c += 1
            RaiseEvent Increase("Analisi MML", c)
            analyzeMML(ProjMan.mml_slu, pddest)

            For Each cEV8Z In ProjMan.ecus
                c += 1
                RaiseEvent Increase("Analisi MZA/AB-EV8Z", c)
                analyzeZAC(cEV8Z.zacs, pddest)
                c += 1
                RaiseEvent Increase("Analisi MML-EV8Z", c)
                analyzeMML(cEV8Z.mmls, pddest)
            Next

            c += 1
            RaiseEvent Increase(GetMess(133), c)
            analyzeKBD(ProjMan.kbds, pddest)

            c += 1
            RaiseEvent Increase(GetMess(126), c)
            analyzeSLU(ProjMan.slu, pddest)

            c += 1
            RaiseEvent Increase("Analisi Rubrica", c)
            analyzeDAB(ProjMan.dab_entries)

            c += 1
            RaiseEvent Increase(GetMess(31), c)
            ' Must run before the save calls so that its added PE, ADDR and SRC rows and its
            ' rewritten DAB rows are written out.
            AddLoopEntry()
            saveHEXPEX() 'creato in analyze pe

            c += 1
            RaiseEvent Increase(GetMess(32), c)
            saveHEXADDR() 'creato in analyze dab

            c += 1
            RaiseEvent Increase(GetMess(33), c)
            saveHEXSRC()

            c += 1
            RaiseEvent Increase(GetMess(34), c)
            saveHEXSLU()

            c += 1
            RaiseEvent Increase(GetMess(35), c)
            saveHEXSLOT() 'creato in analyze zacs e mmls

            c += 1
            RaiseEvent Increase(GetMess(36), c)
            saveHEXKBD() 'salva kbds

            c += 1
            RaiseEvent Increase(GetMess(37), c)
            saveHEXDAB() 'creato in analyze dab

            ' Runs after the PE, ADDR, SRC and DAB files are written.
            UpdateListaBinari() 'memorizza i bin in ObjManager..x UpLoad

            c += 1
            RaiseEvent Increase(GetMess(38), c)

            RaiseEvent Done(True)
        Catch ex As Exception
            ' Files saved before the failure stay on disk, so a failed pass can leave a mix of new
            ' and old tables.
            MsgBox(ex.ToString)
            RaiseEvent Done(False)
        End Try
    End Sub

    Sub initTABLES()

        tablePE.Clear()
        tableADDR.Clear()

        tableDAB.Clear()
        tableSRC.Clear()

        ' ReDim to -1 leaves each array with zero length, so later appends start from empty.
        ReDim tableKBD(-1)
        ReDim tableSLU(-1)
        ReDim tableSLOTS(-1)

    End Sub

    Sub saveHEXADDR()
        Dim bytLine As Byte()
        Dim totArr As Byte() = New Byte() {}

        ' Only the binary is written here; the old text dump is deleted and not rebuilt.
        IO.File.Delete(binDIR.FullName + "\tableADDR.txt")
        For Each line In tableADDR
            bytLine = line

            totArr = ArrayConcat(totArr, bytLine)
        Next
        IO.File.WriteAllBytes(binDIR.FullName + "\tabADDR.bin", totArr)

    End Sub

    Sub saveHEXPEX()
        Dim bytLine As Byte()
        Dim totArr As Byte() = New Byte() {}

        IO.File.Delete(binDIR.FullName + "\tablePE.txt")
        For Each line In tablePE
            bytLine = line
            ' The text dump has one line per row, split every 32 bytes.
            IO.File.AppendAllText(binDIR.FullName + "\tablePE.txt", txtBYTEROW(32, bytLine))
            totArr = ArrayConcat(totArr, bytLine)
        Next
        IO.File.WriteAllBytes(binDIR.FullName + "\tabPE.bin", totArr)

    End Sub

    ''' <summary>
    ''' Copies the 'pex' SRC rows into tableSRC and DAB address rows into tableDAB, renumbering
    ''' their indexes to the new tables. Each pex row gets its own new PE entry, while ADDR rows are
    ''' shared when an identical one already exists.
    ''' </summary>
    Sub AddLoopEntry()
        Dim duplicate As Boolean
        Dim bpeIdx, baIdx As Byte()
        Dim iPeIdx, addr_IDX As Short
        Dim bEx, browSRC, browTAB, browADDR, browPEX As Byte()
        Dim listSRC = ObjManager.get_file_src()
        Dim listPEX = ObjManager.get_file_pe()
        Dim listADDR = ObjManager.get_file_addr()
        Dim listDAB = ObjManager.get_file_dab()
        ReDim bpeIdx(0 To 1), baIdx(0 To 1), bEx(0 To 1)
        Dim browPEX_IDX(0 To 1), encADDR_IDX(0 To 1) As Byte

        duplicate = False

        Dim i1, i2 As Short
        Dim find As Short = 0
        Dim i3 As Short = 0

        Dim i, j, k, field, z As Integer

        'duplication analyze
        If listSRC.Count > 0 Then
            For i = 0 To listSRC.Count - 1
                browSRC = listSRC(i)

                ' Only rows with type 6 in byte 1 are taken; other SRC rows are not added to
                ' tableSRC here.
                If browSRC(1) = 6 Then 'pex
                    bpeIdx(0) = browSRC(6)
                    bpeIdx(1) = browSRC(6 + 1)
                    ' The PE index is stored in bytes 6–7 in machine byte order; on little-endian
                    ' hardware bytes 05 00 give index 5.
                    i2 = BitConverter.ToInt16(bpeIdx, 0)
                    browPEX = listPEX(i2)

                    tablePE.Add(browPEX)  'pex
                    iPeIdx = tablePE.Count - 1
                    browPEX_IDX = BitConverter.GetBytes(iPeIdx)

                    browSRC(6) = browPEX_IDX(0)
                    browSRC(6 + 1) = browPEX_IDX(1)

                    baIdx(0) = browSRC(8)
                    baIdx(1) = browSRC(8 + 1)
                    ' FF FF in bytes 8–9 means the row has no address; the row is still added with
                    ' those bytes left unchanged.
                    If baIdx(0) = &HFF And baIdx(1) = &HFF Then
                        i1 = -1
                    Else
                        i1 = BitConverter.ToInt16(baIdx, 0)
                    End If
                    If i1 >= 0 Then
                        browADDR = listADDR(i1)  'zac
                        For j = 0 To tableADDR.Count - 1
                            browTAB = tableADDR(j)

                            field = 0
                            duplicate = False
                            ' An existing row counts as a duplicate only when all 32 bytes match;
                            ' a row that differs in one byte scores 31 and is added as new.
                            For k = 0 To browTAB.Count() - 1
                                If browTAB(k) = browADDR(k) Then field = field + 1
                            Next
                            If field = 32 Then
                                find = j
                                duplicate = True
                                Exit For
                            End If

                        Next

                        ' With 3 rows already in tableADDR, a new row goes in at index 3 and bytes
                        ' 8–9 become 03 00; a match at j=1 writes 01 00 instead.
                        If duplicate = False Then 'zac
                            tableADDR.Add(browADDR)
                            addr_IDX = tableADDR.Count - 1
                            encADDR_IDX = BitConverter.GetBytes(addr_IDX)
                            browSRC(8) = encADDR_IDX(0)
                            browSRC(8 + 1) = encADDR_IDX(1)
                        Else
                            encADDR_IDX = BitConverter.GetBytes(find)
                            browSRC(8) = encADDR_IDX(0)
                            browSRC(8 + 1) = encADDR_IDX(1)
                        End If
                    End If

                    tableSRC.Add(browSRC)
                End If
            Next

        End If

        If listDAB.Count > 0 Then
            For i = 0 To listDAB.Count - 1
                browSRC = listDAB(i)
                bEx(0) = browSRC(0)
                bEx(1) = browSRC(0 + 1)
                i3 = BitConverter.ToInt16(bEx, 0)
                ' Rows whose count in bytes 0–1 is zero or negative are skipped, so tableDAB(i)
                ' keeps what it already holds.
                If i3 > 0 Then
                    baIdx(0) = browSRC(2)
                    baIdx(1) = browSRC(2 + 1)
                    If baIdx(0) = &HFF And baIdx(1) = &HFF Then
                        i1 = -1
                    Else
                        i1 = BitConverter.ToInt16(baIdx, 0)
                    End If

                    If i1 >= 0 Then
                        browADDR = listADDR(i1)  'zac
                        For j = 0 To tableADDR.Count - 1
                            browTAB = tableADDR(j)

                            field = 0
                            duplicate = False
                            For z = 0 To browTAB.Count() - 1
                                If browTAB(z) = browADDR(z) Then field = field + 1
                            Next
                            If field = 32 Then
                                find = j
                                duplicate = True
                                Exit For
                            End If

                        Next

                        If duplicate = False Then 'zac
                            tableADDR.Add(browADDR)
                            addr_IDX = tableADDR.Count - 1
                            encADDR_IDX = BitConverter.GetBytes(addr_IDX)
                            browSRC(2) = encADDR_IDX(0)
                            browSRC(2 + 1) = encADDR_IDX(1)
                        Else
                            encADDR_IDX = BitConverter.GetBytes(find)
                            browSRC(2) = encADDR_IDX(0)
                            browSRC(2 + 1) = encADDR_IDX(1)
                        End If
                    End If

                    ' Replaces by position, so tableDAB must already hold an entry at every index
                    ' reached here.
                    tableDAB(i) = browSRC
                End If

            Next

        End If

    End Sub

    Sub UpdateListaBinari()
        ' The lists are reset first so that the reload does not add rows on top of the old ones.
        ObjManager.initListBinary()
        ObjManager.fillPE(binDIR.FullName + "\tabPE.bin")
        ObjManager.fillADDR(binDIR.FullName + "\tabADDR.bin")
        ObjManager.fillSRC(binDIR.FullName + "\tabSRC.bin")
        ObjManager.fillDAB(binDIR.FullName + "\tabDAB.bin")
    End Sub

    Sub saveHEXDAB()
        Dim bArray As Byte()
        Dim totArr As Byte() = New Byte() {}

        ' As with ADDR, only the binary is written and the stale text dump is removed.
        IO.File.Delete(binDIR.FullName + "\tableDAB.txt")
        For Each line In tableDAB
            bArray = line

            totArr = ArrayConcat(totArr, bArray)
        Next

        IO.File.WriteAllBytes(binDIR.FullName + "\tabDAB.bin", totArr)

    End Sub

    Sub saveHEXSLOT()

        IO.File.Delete(binDIR.FullName + "\tableSLOTS.txt")
        Dim arr As Byte() = tableSLOTS
        ' The whole slot array goes into the text dump as a single block, broken every 32 bytes.
        IO.File.AppendAllText(binDIR.FullName + "\tableSLOTS.txt", txtBYTEROW(32, tableSLOTS))
        IO.File.WriteAllBytes(binDIR.FullName + "\tabSLOTS.bin", arr)
    End Sub

    Sub saveHEXSLU()

        IO.File.Delete(binDIR.FullName + "\tableSLU.txt")
        Dim arr As Byte() = tableSLU
        ' SLU rows are 204 bytes long, so the dump breaks lines every 204 bytes.
        IO.File.AppendAllText(binDIR.FullName + "\tableSLU.txt", txtBYTEROW(204, tableSLU))

        IO.File.WriteAllBytes(binDIR.FullName + "\tabSLU.bin", arr)
    End Sub

    Sub saveHEXKBD()
        ' KBD gets no text dump; only the old one is deleted.
        IO.File.Delete(binDIR.FullName + "\tableKBD.txt")
        Dim arr As Byte() = tableKBD

        IO.File.WriteAllBytes(binDIR.FullName + "\tabKBD.bin", arr)
    End Sub

    Sub saveHEXSRC()
        Dim bArray As Byte()
        Dim totArr As Byte() = New Byte() {}

        IO.File.Delete(binDIR.FullName + "\tableSRC.txt")
        For Each line In tableSRC
            bArray = line

            totArr = ArrayConcat(totArr, bArray)
        Next
        IO.File.WriteAllBytes(binDIR.FullName + "\tabSRC.bin", totArr)

    End Sub

    ''' <summary>
    ''' Turns each byte into two upper-case hex digits and adds a CRLF after every j bytes, plus one
    ''' at the end. For j=2 and bytes 01 AB 03 the result is "01AB", CRLF, "03", CRLF. A length that
    ''' divides exactly by j ends in two CRLFs, and an empty row gives a single CRLF.
    ''' </summary>
    Function txtBYTEROW(ByVal j As Integer, ByVal row() As Byte) As String
        Dim countbyte As Integer
        Dim testo As String = ""
        countbyte = j
        For i = 0 To row.Length - 1
            countbyte = countbyte - 1
            testo += Hex(row(i)).PadLeft(2, "0"c)

            If countbyte = 0 Then
                testo += vbCrLf
                countbyte = j
            End If
        Next

        Return testo + vbCrLf
    End Function


End Class
