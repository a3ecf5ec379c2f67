Imports System.Xml

Public Module miu

    ''' <summary>
    ''' Scheda MIU (8 ingressi GPI, 4 uscite) in uno slot dello SLU o di una ECU.
    ''' </summary>
    Public Structure tMIU
        Public name As String
        Public bus As String            ' "x:unita':slot"
        Public gpi_1 As Strutture.gpiconf
        Public gpi_2 As Strutture.gpiconf
        Public gpi_3 As Strutture.gpiconf
        Public gpi_4 As Strutture.gpiconf
        Public gpi_5 As Strutture.gpiconf
        Public gpi_6 As Strutture.gpiconf
        Public gpi_7 As Strutture.gpiconf
        Public gpi_8 As Strutture.gpiconf
        Public out_1, out_2, out_3, out_4 As Boolean
        ''' <summary>
        ''' Uscite gia' assegnate a un comando (bit i = uscita i+1).
        ''' </summary>
        Public used_out_mask As Integer

        ''' <summary>
        ''' Uscite abilitate (bit i = uscita i+1), da out_1 .. out_4.
        ''' </summary>
        Public ReadOnly Property out_mask() As Integer
            Get
                Return If(out_1, 1, 0) Or If(out_2, 2, 0) Or If(out_3, 4, 0) Or If(out_4, 8, 0)
            End Get
        End Property

        ''' <summary>
        ''' Scrive l'elemento "BUS" &amp; bus con i due punti in "_", che tSLU.load_xml riconosce dal
        ''' Type "MIU".
        ''' </summary>
        Public Sub save_xml(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("BUS" & bus.Replace(":", "_"))

            writer.WriteStartElement("Type")
            writer.WriteString("MIU")
            writer.WriteEndElement()
            writer.WriteStartElement("Name")
            writer.WriteString(name)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI1")
            gpi_1.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI2")
            gpi_2.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI3")
            gpi_3.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI4")
            gpi_4.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI5")
            gpi_5.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI6")
            gpi_6.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI7")
            gpi_7.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI8")
            gpi_8.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("OUT1")
            writer.WriteString(out_1.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("OUT2")
            writer.WriteString(out_2.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("OUT3")
            writer.WriteString(out_3.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("OUT4")
            writer.WriteString(out_4.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("UsedOutMask")
            writer.WriteString(used_out_mask.ToString)
            writer.WriteEndElement()

            writer.WriteEndElement()
        End Sub

        Public Sub load_xml(ByVal N As XmlNode)
            ' Substring(3) toglie il prefisso "BUS" scritto da save_xml.
            bus = N.Name.Replace("_", ":").Substring(3)
            name = N("Name").InnerText
            gpi_1.loadXML(N("GPI1"))
            gpi_2.loadXML(N("GPI2"))
            gpi_3.loadXML(N("GPI3"))
            gpi_4.loadXML(N("GPI4"))
            gpi_5.loadXML(N("GPI5"))
            gpi_6.loadXML(N("GPI6"))
            gpi_7.loadXML(N("GPI7"))
            gpi_8.loadXML(N("GPI8"))
            out_1 = (N("OUT1").InnerText = "True")
            out_2 = (N("OUT2").InnerText = "True")
            out_3 = (N("OUT3").InnerText = "True")
            out_4 = (N("OUT4").InnerText = "True")
            used_out_mask = CInt(N("UsedOutMask").InnerText)
        End Sub
    End Structure

End Module
