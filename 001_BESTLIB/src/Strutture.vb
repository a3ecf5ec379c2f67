''' <summary>
''' Groups small value types used across the library: a check report that counts as passed when no
''' problem line was recorded, XML save and load pairs for alarm messages and GPI settings, a
''' destination-analysis collector, and a WAV header reader that compares a file against reference
''' formats. Each reportXML writes the same child element names that the matching loadXML expects,
''' so a saved node can be read back directly. GPI settings also carry a packet, whose XML and
''' description come from its own methods. WaveFormat fills its fields from a file header or from a
''' reference type, and validate compares the two.
''' </summary>
Public Class Strutture

    ''' <summary>
    ''' Every accessor creates the list on first use, so a fresh structure returns an empty list and
    ''' a result of True.
    ''' </summary>
    Public Structure CheckReport
        Dim report As List(Of String)
        Dim caption As String

        Function get_caption$()
            Return caption
        End Function
        Sub set_caption(ByVal capt As String)
            caption = capt
        End Sub
        Sub add_to_report(ByVal line As String)
            If IsNothing(report) Then
                report = New List(Of String)
            End If
            report.Add(line)
        End Sub
        ''' <summary>
        ''' Appends all given lines in their order, keeping duplicates.
        ''' </summary>
        Sub add_to_report(ByVal lines As List(Of String))
            If IsNothing(report) Then
                report = New List(Of String)
            End If
            report.AddRange(lines)
        End Sub

        Function get_report() As List(Of String)
            If IsNothing(report) Then
                report = New List(Of String)
            End If
            Return report
        End Function

        ''' <summary>
        ''' True only while no line has been added, so a single add_to_report call turns a passed
        ''' check into a failed one.
        ''' </summary>
        ReadOnly Property result() As Boolean
            Get
            If IsNothing(report) Then
                report = New List(Of String)
            End If
            Return (report.Count = 0)
            End Get
        End Property

    End Structure


    'struttura che servirà per configurare tutti gli allarmi
    Public Structure msg
        Dim enable As Boolean
        Dim msgfile As String

        ''' <summary>
        ''' Writes Enable and MSGFile as siblings inside the writer's current element.
        ''' Boolean.ToString text such as "True" parses back through CBool in loadXML.
        ''' </summary>
        Sub reportXML(ByRef writer As Xml.XmlTextWriter)
            writer.WriteStartElement("Enable")
            writer.WriteString(enable.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("MSGFile")
            writer.WriteString(msgfile)
            writer.WriteEndElement()
        End Sub

        ''' <summary>
        ''' Both children must exist, because a missing one makes Item return Nothing and reading
        ''' InnerText then throws.
        ''' </summary>
        Sub loadXML(ByVal myMSG As Xml.XmlNode)
            enable = CBool(myMSG.Item("Enable").InnerText)
            msgfile = myMSG.Item("MSGFile").InnerText
        End Sub
    End Structure

    'struttura che servirà  per la configurazione delle gpi
    Public Structure gpiconf
        Public ENABLE As BEST_H.GPIEN
        Public MODE As BEST_H.GPIMODE
        Public TRIGGER As BEST_H.GPITRIG
        Public DURATION As Integer
        Public AUDIOLEN As Integer
        Public exPack As exec_pack.execPack
        Public sourceType As BEST_H.GPISOURCE

        ''' <summary>
        ''' Resets enable, mode, trigger and source, and reinitializes the packet, but leaves
        ''' DURATION and AUDIOLEN unchanged.
        ''' </summary>
        Public Sub init_gpi(ByVal EPtype As BEST_H.PackType, Optional ByVal Cyclic As Boolean = False, Optional ByVal source As BEST_H.GPISOURCE = BEST_H.GPISOURCE.UNDEF)
            ENABLE = BEST_H.GPIEN.DISABLED
            MODE = BEST_H.GPIMODE.PTT
            TRIGGER = BEST_H.GPITRIG.FALLING_EDGE
            sourceType = source
            exPack.init_pack(EPtype, Cyclic)
        End Sub

        ''' <summary>
        ''' Builds several lines that start with an empty line: a header containing idTxt, a trigger
        ''' line, a mode line, then the packet's own description, all using texts from
        ''' Funzioni.GetMess.
        ''' </summary>
        Public Function get_description(ByVal idTxt As String) As String
            Dim tmpR As System.Text.StringBuilder
            Dim tmpMode As String
            Dim tmpTrig As String

            tmpR = New System.Text.StringBuilder

            tmpR.AppendLine()
            tmpTrig = ""
            tmpMode = ""

            If MODE = BEST_H.GPIMODE.PTT Then
                tmpMode = Funzioni.GetMess(218)
            Else
                tmpMode = Funzioni.GetMess(219)
            End If

            If MODE = BEST_H.GPIMODE.PTT Then
                tmpTrig = Funzioni.GetMess(223)
            Else
                tmpTrig = Funzioni.GetMess(222)
            End If


            tmpR.AppendLine(String.Format("{0} {1}: {2}", Funzioni.GetMess(153), idTxt, Funzioni.GetMess(192)))
            tmpR.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(215), tmpTrig))
            tmpR.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(214), tmpMode))
            tmpR.AppendLine(exPack.get_description)


            get_description = tmpR.ToString
        End Function

        Public Sub loadXML(ByVal myGPINODE As Xml.XmlNode)
            Dim tmpS As String, tmpT As String
            ' Loads defaults first, so a disabled node yields DISABLED, PTT and FALLING_EDGE with
            ' a sound packet, whatever other elements it holds.
            Call init_gpi(BEST_H.PackType.SOUND_PACKET)

            ' Only an exact match with the enabled name enables the GPI; any other text keeps it
            ' DISABLED and skips the rest of the node.
            If myGPINODE.Item("GPIEN").InnerText = BEST_H.enum_name(BEST_H.GPIEN.ENABLED) Then
                ENABLE = BEST_H.GPIEN.ENABLED
            End If

            If ENABLE = BEST_H.GPIEN.ENABLED Then

                tmpS = myGPINODE.Item("GPIMODE").InnerText
                ' Any mode text other than ON_OFF falls back to PTT.
                If tmpS = BEST_H.GPIMODE.ON_OFF.ToString Then
                    MODE = BEST_H.GPIMODE.ON_OFF
                Else
                    MODE = BEST_H.GPIMODE.PTT
                End If


                tmpT = myGPINODE.Item("GPITRIG").InnerText
                ' Any trigger text other than the falling-edge name gives RISING_EDGE.
                If tmpT = BEST_H.enum_name(BEST_H.GPITRIG.FALLING_EDGE) Then
                    TRIGGER = BEST_H.GPITRIG.FALLING_EDGE
                Else
                    TRIGGER = BEST_H.GPITRIG.RISING_EDGE
                End If

                ' Integer.Parse throws on non-numeric text, so a malformed node stops the load
                ' with the earlier fields already set.
                DURATION = Integer.Parse(myGPINODE.Item("GPIDURATION").InnerText)
                AUDIOLEN = Integer.Parse(myGPINODE.Item("GPIAUDIOLEN").InnerText)
                exPack.loadXML(myGPINODE.Item("Packet"))

            End If
        End Sub

        ''' <summary>
        ''' Mirrors loadXML: GPIEN is always written and the other elements only when enabled, which
        ''' is why loadXML reads them only in that case.
        ''' </summary>
        Public Sub reportXML(ByRef writer As Xml.XmlTextWriter)
            writer.WriteStartElement("GPIEN")
            writer.WriteString(BEST_H.enum_name(ENABLE))
            writer.WriteEndElement()

            If ENABLE = BEST_H.GPIEN.ENABLED Then
                writer.WriteStartElement("GPIMODE")
                writer.WriteString(BEST_H.enum_name(MODE))
                writer.WriteEndElement()

                writer.WriteStartElement("GPITRIG")
                writer.WriteString(BEST_H.enum_name(TRIGGER))
                writer.WriteEndElement()

                writer.WriteStartElement("GPIDURATION")
                writer.WriteString(DURATION)
                writer.WriteEndElement()

                writer.WriteStartElement("GPIAUDIOLEN")
                writer.WriteString(AUDIOLEN)
                writer.WriteEndElement()

                ' The packet's own elements are nested inside Packet, and loadXML passes exactly
                ' that node to exPack.loadXML.
                writer.WriteStartElement("Packet")
                exPack.reportXML(writer)
                writer.WriteEndElement()


            End If
        End Sub

    End Structure


    ''' <summary>
    ''' new_analysis must run first, because both lists start as Nothing and add_verbose or add_dest
    ''' would otherwise throw.
    ''' </summary>
    Public Structure UsedDestinations
        Private used As Boolean
        Private verbose_list As List(Of String)
        Private dest_list As List(Of String)
        Sub new_analysis()
            verbose_list = New List(Of String)
            dest_list = New List(Of String)
            used = False
        End Sub

        ''' <summary>
        ''' The parameter is untyped and is converted with CStr before it is stored.
        ''' </summary>
        Sub add_verbose(ByVal str)
            verbose_list.Add(CStr(str))
        End Sub
        Sub add_dest(ByVal str)
            dest_list.Add(CStr(str))
        End Sub

        Sub update_used(ByVal us As Boolean)
            used = us
        End Sub

        Function isUsed() As Boolean
            Return used
        End Function

        ''' <summary>
        ''' Joins the verbose entries, each followed by a newline, and leaves out dest_list. For
        ''' example, "A" and "B" give "A", newline, "B", newline, while an empty list gives "".
        ''' </summary>
        ReadOnly Property text() As String
            Get
            Dim out As String
            out = ""

            For index As Integer = 0 To verbose_list.Count - 1
                out = out & verbose_list(index) & vbNewLine
            Next

            Return out
            End Get
        End Property

    End Structure

    'struttura con le informazioni audio
    Public Structure WaveFormat
        Dim bit_sample As Integer
        Dim freq_sample As Integer
        Dim ch As BEST_H.AudioCH

        ''' <summary>
        ''' Any count other than 1 or 2 sets CH_ERROR, which validate rejects against both known
        ''' reference types.
        ''' </summary>
        Sub set_ch(ByVal valueFromHeader As Short)
            If valueFromHeader = 1 Then
                ch = BEST_H.AudioCH.MONO
            ElseIf valueFromHeader = 2 Then
                ch = BEST_H.AudioCH.STEREO
            Else
                ch = BEST_H.AudioCH.CH_ERROR
            End If
        End Sub


        ''' <summary>
        ''' Reads the first 36 bytes of the standard WAV header: the little-endian channel count at
        ''' offset 22, sample rate at 24 and bits per sample at 34. If the file does not start with
        ''' "RIFF", the fields keep their previous values.
        ''' </summary>
        Sub get_wave_params(ByVal fS As System.IO.FileInfo)
            Dim byte_info(35) As Byte
            Dim tmpstream As System.IO.Stream
            tmpstream = fS.OpenRead
            tmpstream.Read(byte_info, 0, 36)
            tmpstream.Close()
            If System.Text.Encoding.ASCII.GetString(byte_info, 0, 4) = "RIFF" Then
                bit_sample = BitConverter.ToUInt16(byte_info, 34)
                freq_sample = CInt(BitConverter.ToUInt32(byte_info, 24))
                set_ch(BitConverter.ToUInt16(byte_info, 22))
            End If
        End Sub

        ''' <summary>
        ''' Fills this structure with the expected values for the reference type; unknown types give
        ''' zeros and CH_ERROR.
        ''' </summary>
        Sub get_wave_ref(ByVal wtype As BEST_H.WAVETYPE)
            Select Case wtype
                Case BEST_H.WAVETYPE.WAVE_32K_8bit_MONO
                    bit_sample = 8
                    freq_sample = 32000
                    ch = BEST_H.AudioCH.MONO
                Case BEST_H.WAVETYPE.WAVE_12K_8bit_MONO
                    bit_sample = 8
                    freq_sample = 12000
                    ch = BEST_H.AudioCH.MONO
                Case Else
                    bit_sample = 0
                    freq_sample = 0
                    ch = BEST_H.AudioCH.CH_ERROR
            End Select
        End Sub

        ''' <summary>
        ''' Builds the reference with get_wave_ref and requires channel, bit depth and sample rate
        ''' all to match. For example, 8-bit mono at 32000 Hz passes WAVE_32K_8bit_MONO but fails
        ''' WAVE_12K_8bit_MONO, since 12000 ≠ 32000.
        ''' </summary>
        Function validate(ByVal WaveReference As BEST_H.WAVETYPE) As Boolean
            Dim tmpR As Boolean
            Dim tmpWAV As WaveFormat
            Call tmpWAV.get_wave_ref(WaveReference)

            tmpR = True

            tmpR = tmpR And (tmpWAV.ch = ch)
            tmpR = tmpR And (tmpWAV.bit_sample = bit_sample)
            tmpR = tmpR And (tmpWAV.freq_sample = freq_sample)

            validate = tmpR
        End Function


    End Structure

    'struttura che definisce gli item presenti nelle cartelle del database
    Public Structure BusItem
        Public key As String
        Public description As String
        Public use_2nd_msg As Boolean
    End Structure


    Public Structure WaveRepoInfo
        Public path As String
        Public id As String
        Public audiolen As Integer
    End Structure

    Public Structure audioBUS
        Public en As Boolean
        Public vol As Integer
        Public bass As Integer
        Public treb As Integer
        Public mid As Integer
    End Structure

    Public Structure tCRC
        Dim bytes() As Byte
        Dim value As ULong
    End Structure
End Class
