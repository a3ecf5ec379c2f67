' Holds the settings of one bus device and moves them between an XML configuration file and a
' short HTML text. save_xml writes one element per device, named from the logical bus id. load_xml
' reads that same element back and rebuilds the bus id from the element name. get_description
' builds localized lines with Funzioni.GetMess and joins them with HTML line breaks.
Imports System.Text
Imports System.Xml

Public Module mml

    ' Struttura per la configurazione di una MicroLine
    Public Structure tMML
        Public name As String           ' Etichetta del dispositivo
        Public slotZac As String        ' Slot di appartenenza della ZAC Master
        Public fakeBus As String        ' Busid logico assegnato
        Public eq_bass As Integer
        Public eq_treb As Integer
        Public eq_mid As Integer
        Public eq_vol As Integer
        Public out_vol As Integer
        Public integrita_ctrl As Boolean
        Public en_mvl As Boolean

        Public Sub save_xml(ByRef writer As XmlTextWriter)

            ' Colons are replaced because XML reserves them for namespace prefixes in names, so
            ' fakeBus 2:5 becomes element BUS2_5.
            writer.WriteStartElement("BUS" & fakeBus.Replace(":", "_"))

            ' Type is written here, but load_xml does not read it back.
            writer.WriteStartElement("Type")
            writer.WriteString("MML")
            writer.WriteEndElement()

            writer.WriteStartElement("Name")
            writer.WriteString(name)
            writer.WriteEndElement()

            writer.WriteStartElement("ZACMaster")
            writer.WriteString(slotZac)
            writer.WriteEndElement()

            writer.WriteStartElement("VolumeUscita")
            writer.WriteString(out_vol.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("EqVolume")
            writer.WriteString(eq_vol.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("EqBass")
            writer.WriteString(eq_bass.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("EqTreble")
            writer.WriteString(eq_treb.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("EqMid")
            writer.WriteString(eq_mid.ToString)
            writer.WriteEndElement()

            ' Booleans are written as True or False, which is the text load_xml compares against.
            writer.WriteStartElement("ControlloIntegrita")
            writer.WriteString(integrita_ctrl.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("Mvl")
            writer.WriteString(en_mvl.ToString)
            writer.WriteEndElement()

            writer.WriteEndElement()

        End Sub

        Public Sub load_xml(ByVal N As XmlNode)

            name = N("Name").InnerText
            slotZac = N("ZACMaster").InnerText
            ' Reverses save_xml's naming: BUS2_5 becomes BUS2:5, and Substring(3) drops the BUS
            ' prefix to leave 2:5.
            fakeBus = N.Name.Replace("_", ":").Substring(3)
            ' A missing child element makes N(...) return Nothing, so the read throws. CInt also
            ' throws on non-numeric text.
            out_vol = CInt(N("VolumeUscita").InnerText)
            eq_vol = CInt(N("EqVolume").InnerText)
            eq_bass = CInt(N("EqBass").InnerText)
            eq_treb = CInt(N("EqTreble").InnerText)
            eq_mid = CInt(N("EqMid").InnerText)
            ' Any text other than exactly True, including lowercase true, yields False.
            integrita_ctrl = (N("ControlloIntegrita").InnerText = "True")
            en_mvl = (N("Mvl").InnerText = "True")

        End Sub

        Public Function get_description() As String
            Dim l As New StringBuilder
            l.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(154), name))

            ' The integrity line is added only when en_mvl is set.
            If en_mvl Then
                l.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(407), Funzioni.GetMess(192)))
                If integrita_ctrl Then
                    l.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(408), Funzioni.GetMess(192)))
                Else
                    l.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(408), Funzioni.GetMess(193)))
                End If
            Else
                l.AppendLine(String.Format("{0}: {1}", Funzioni.GetMess(407), Funzioni.GetMess(193)))
            End If

            ' AppendLine ends each line with Environment.NewLine, which on Windows is CR LF. Each
            ' becomes <BR>, so the text also ends with one.
            l.Replace(Chr(13) & Chr(10), "<BR>")
            Return l.ToString
        End Function
    End Structure
End Module
