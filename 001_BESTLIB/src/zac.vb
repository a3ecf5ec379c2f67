Imports System.Xml

Public Module zac

    ''' <summary>
    ''' Scheda ZAC (zona amplificata) in uno slot dello SLU o di una ECU.
    ''' </summary>
    Public Structure tZAC
        Public name As String
        Public bus As String            ' "x:unita':slot"
        Public tipo_zac As String       ' "A" | "AB"
        Public abilita_box_mml As Boolean
        Public amp_ctrl As Boolean
        Public aux1 As Boolean
        Public aux2 As Boolean
        Public auxl As Boolean
        Public en_mml As Boolean
        Public en_seconda_linea As Boolean
        Public line_ctrl As Boolean
        Public line2_ctrl As Boolean
        Public music As Boolean
        Public auto_vol As Integer
        Public music_vol As Integer
        Public treb As Integer
        Public mid As Integer
        Public bass As Integer
        Public vol As Integer
        Public gpi_0, gpi_1 As Strutture.gpiconf
        Public mgpi_0, mgpi_1 As Strutture.gpiconf
        Public msg_0, msg_1 As Strutture.msg
        Public mmsg_0, mmsg_1 As Strutture.msg
        Public settings As ZacSettings

        ''' <summary>
        ''' Scrive l'elemento "BUS" &amp; bus con i due punti in "_", come le altre schede, che
        ''' tSLU.load_xml riconosce dal Type "ZAC".
        ''' </summary>
        Public Sub save_xml(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("BUS" & bus.Replace(":", "_"))

            writer.WriteStartElement("Type")
            writer.WriteString("ZAC")
            writer.WriteEndElement()
            writer.WriteStartElement("Name")
            writer.WriteString(name)
            writer.WriteEndElement()
            writer.WriteStartElement("TipoZAC")
            writer.WriteString(tipo_zac)
            writer.WriteEndElement()
            writer.WriteStartElement("AbilitaBoxMML")
            writer.WriteString(abilita_box_mml.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("AmpCtrl")
            writer.WriteString(amp_ctrl.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Aux1")
            writer.WriteString(aux1.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Aux2")
            writer.WriteString(aux2.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("AuxL")
            writer.WriteString(auxl.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("EnMML")
            writer.WriteString(en_mml.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("EnSecondaLinea")
            writer.WriteString(en_seconda_linea.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("LineCtrl")
            writer.WriteString(line_ctrl.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Line2Ctrl")
            writer.WriteString(line2_ctrl.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Music")
            writer.WriteString(music.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("AutoVol")
            writer.WriteString(auto_vol.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("MusicVol")
            writer.WriteString(music_vol.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("EqVolume")
            writer.WriteString(vol.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("EqBass")
            writer.WriteString(bass.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("EqTreble")
            writer.WriteString(treb.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("EqMid")
            writer.WriteString(mid.ToString)
            writer.WriteEndElement()

            writer.WriteStartElement("GPI0")
            gpi_0.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("GPI1")
            gpi_1.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MGPI0")
            mgpi_0.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MGPI1")
            mgpi_1.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MSG0")
            msg_0.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MSG1")
            msg_1.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MMSG0")
            mmsg_0.reportXML(writer)
            writer.WriteEndElement()
            writer.WriteStartElement("MMSG1")
            mmsg_1.reportXML(writer)
            writer.WriteEndElement()

            writer.WriteStartElement("Settings")
            settings.save_xml(writer)
            writer.WriteEndElement()

            writer.WriteEndElement()
        End Sub

        Public Sub load_xml(ByVal N As XmlNode)
            ' Substring(3) toglie il prefisso "BUS" scritto da save_xml.
            bus = N.Name.Replace("_", ":").Substring(3)
            name = N("Name").InnerText
            tipo_zac = N("TipoZAC").InnerText
            abilita_box_mml = (N("AbilitaBoxMML").InnerText = "True")
            amp_ctrl = (N("AmpCtrl").InnerText = "True")
            aux1 = (N("Aux1").InnerText = "True")
            aux2 = (N("Aux2").InnerText = "True")
            auxl = (N("AuxL").InnerText = "True")
            en_mml = (N("EnMML").InnerText = "True")
            en_seconda_linea = (N("EnSecondaLinea").InnerText = "True")
            line_ctrl = (N("LineCtrl").InnerText = "True")
            line2_ctrl = (N("Line2Ctrl").InnerText = "True")
            music = (N("Music").InnerText = "True")
            auto_vol = CInt(N("AutoVol").InnerText)
            music_vol = CInt(N("MusicVol").InnerText)
            vol = CInt(N("EqVolume").InnerText)
            bass = CInt(N("EqBass").InnerText)
            treb = CInt(N("EqTreble").InnerText)
            mid = CInt(N("EqMid").InnerText)

            gpi_0.loadXML(N("GPI0"))
            gpi_1.loadXML(N("GPI1"))
            mgpi_0.loadXML(N("MGPI0"))
            mgpi_1.loadXML(N("MGPI1"))
            msg_0.loadXML(N("MSG0"))
            msg_1.loadXML(N("MSG1"))
            mmsg_0.loadXML(N("MMSG0"))
            mmsg_1.loadXML(N("MMSG1"))

            settings.load_xml(N("Settings"))
        End Sub
    End Structure

    ''' <summary>
    ''' Parametri di controllo linea della ZAC; -1 vuol dire "usa il default" (HW_CFG).
    ''' </summary>
    Public Structure ZacSettings
        Public delta_load As Integer
        Public delta_v As Integer
        Public line_fail_threshold As Integer
        Public line_test_window As Integer
        Public line_v As Integer

        ''' <summary>
        ''' Valore per nome del controllo di DefaultZac (DELTA_V, DELTA_LOAD, LINE_FAIL_THRESHOLD,
        ''' LINE_TEST_WINDOW, LINE_V).
        ''' </summary>
        Public Function get_by_name(ByVal controlName As String) As Integer
            Select Case controlName
                Case "DELTA_V"
                    Return delta_v
                Case "DELTA_LOAD"
                    Return delta_load
                Case "LINE_FAIL_THRESHOLD"
                    Return line_fail_threshold
                Case "LINE_TEST_WINDOW"
                    Return line_test_window
                Case "LINE_V"
                    Return line_v
                Case Else
                    Return -1
            End Select
        End Function

        Public Sub save_xml(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("DELTA_V")
            writer.WriteString(delta_v.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("DELTA_LOAD")
            writer.WriteString(delta_load.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("LINE_FAIL_THRESHOLD")
            writer.WriteString(line_fail_threshold.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("LINE_TEST_WINDOW")
            writer.WriteString(line_test_window.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("LINE_V")
            writer.WriteString(line_v.ToString)
            writer.WriteEndElement()
        End Sub

        Public Sub load_xml(ByVal N As XmlNode)
            delta_v = CInt(N("DELTA_V").InnerText)
            delta_load = CInt(N("DELTA_LOAD").InnerText)
            line_fail_threshold = CInt(N("LINE_FAIL_THRESHOLD").InnerText)
            line_test_window = CInt(N("LINE_TEST_WINDOW").InnerText)
            line_v = CInt(N("LINE_V").InnerText)
        End Sub
    End Structure

End Module
