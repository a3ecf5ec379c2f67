Imports System.Text
Imports System.Xml
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Funzioni

Public Module exec_pack

    ''' <summary>
    ''' Pacchetto eseguibile di un tasto o di una GPI: tipo, priorita', nome, destinazione e, per i
    ''' pacchetti sonori, un soundPak come payload.
    ''' </summary>
    Public Structure execPack
        Public type As PackType
        Public payload As Object
        Public destination As String
        Public name As String
        Public priority As Integer
        Public ex_mode As String 'PTT | ONOFF
        Public isALARM As Boolean

        ''' <summary>
        ''' Un pacchetto nuovo non ha destinazione (Nothing), ha priorita' 5 e, se sonoro, una
        ''' sequenza vuota di tre audio; cyclic da' playmode 0 (ciclico), altrimenti 1 (una volta).
        ''' </summary>
        Public Sub init_pack(ByVal t As PackType, ByVal cyclic As Boolean)
            type = t
            destination = Nothing
            name = ""
            priority = 5
            ex_mode = "PTT"
            isALARM = False
            payload = Nothing
            If type = PackType.SOUND_PACKET Then
                Dim snd As New soundPak
                If cyclic Then snd.playmode = 0 Else snd.playmode = 1
                ReDim snd.seq(2)
                For i = 0 To 2
                    snd.seq(i).initINFOTYPE()
                Next
                payload = snd
            End If
        End Sub

        Public Function get_description() As String
            Dim s As New StringBuilder
            s.AppendLine(String.Format("{0}: {1}", GetMess(154), name))
            s.AppendLine(String.Format("{0}: {1}", GetMess(120), destination))
            s.AppendLine(String.Format("{0}: {1}", GetMess(209), priority))
            If isALARM Then s.AppendLine(GetMess(161))
            If type = PackType.SOUND_PACKET AndAlso payload IsNot Nothing Then
                Dim snd As soundPak = payload
                For Each a As audioInfo In snd.seq
                    If a.type <> AudioType.none Then s.AppendLine(String.Format("{0}: {1}", GetMess(207), a.info))
                Next
            End If
            Return s.ToString
        End Function

        ''' <summary>
        ''' Il soundPak e' scritto solo per un pacchetto sonoro con payload.
        ''' </summary>
        Public Sub reportXML(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("Type")
            writer.WriteString(enum_name(type))
            writer.WriteEndElement()
            writer.WriteStartElement("Name")
            writer.WriteString(name)
            writer.WriteEndElement()
            writer.WriteStartElement("Destination")
            writer.WriteString(destination)
            writer.WriteEndElement()
            writer.WriteStartElement("Priority")
            writer.WriteString(priority.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("ExMode")
            writer.WriteString(ex_mode)
            writer.WriteEndElement()
            writer.WriteStartElement("IsAlarm")
            writer.WriteString(isALARM.ToString)
            writer.WriteEndElement()
            If type = PackType.SOUND_PACKET AndAlso payload IsNot Nothing Then
                Dim snd As soundPak = payload
                writer.WriteStartElement("SoundPak")
                snd.reportXML(writer)
                writer.WriteEndElement()
            End If
        End Sub

        Public Sub loadXML(ByVal myPACK As XmlNode)
            type = [Enum].Parse(GetType(PackType), myPACK.Item("Type").InnerText)
            name = myPACK.Item("Name").InnerText
            destination = myPACK.Item("Destination").InnerText
            priority = CInt(myPACK.Item("Priority").InnerText)
            ex_mode = myPACK.Item("ExMode").InnerText
            isALARM = myPACK.Item("IsAlarm").InnerText = "True"
            payload = Nothing
            If Not myPACK.Item("SoundPak") Is Nothing Then
                Dim snd As New soundPak
                snd.loadXML(myPACK.Item("SoundPak"))
                payload = snd
            End If
        End Sub
    End Structure

    ''' <summary>
    ''' Payload sonoro: equalizzazione, modo di riproduzione (0 = ciclico, n = n volte) e sequenza di
    ''' tre audio.
    ''' </summary>
    Public Structure soundPak
        Public vol As Integer
        Public bass As Integer
        Public mid As Integer
        Public treb As Integer
        Public playmode As Integer
        Public seq() As audioInfo

        Public Sub reportXML(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("Volume")
            writer.WriteString(vol.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Bass")
            writer.WriteString(bass.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Mid")
            writer.WriteString(mid.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Treble")
            writer.WriteString(treb.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("PlayMode")
            writer.WriteString(playmode.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Seq")
            For i = 0 To seq.Length - 1
                writer.WriteStartElement("S" & i.ToString)
                seq(i).reportXML(writer)
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
        End Sub

        Public Sub loadXML(ByVal mySND As XmlNode)
            vol = CInt(mySND.Item("Volume").InnerText)
            bass = CInt(mySND.Item("Bass").InnerText)
            mid = CInt(mySND.Item("Mid").InnerText)
            treb = CInt(mySND.Item("Treble").InnerText)
            playmode = CInt(mySND.Item("PlayMode").InnerText)
            Dim seqNODE As XmlNode = mySND.Item("Seq")
            ReDim seq(seqNODE.ChildNodes.Count - 1)
            For i = 0 To seqNODE.ChildNodes.Count - 1
                seq(i).loadXML(seqNODE.ChildNodes(i))
            Next
        End Sub
    End Structure

    ''' <summary>
    ''' Un audio della sequenza: tipo e info (mnemokey del messaggio o numero), con la durata.
    ''' </summary>
    Public Structure audioInfo
        Public type As AudioType
        Public info As String
        Public len As Integer

        Public Sub initINFOTYPE()
            type = AudioType.none
            info = ""
            len = 0
        End Sub

        Public Sub reportXML(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("Type")
            writer.WriteString(enum_name(type))
            writer.WriteEndElement()
            writer.WriteStartElement("Info")
            writer.WriteString(info)
            writer.WriteEndElement()
            writer.WriteStartElement("Len")
            writer.WriteString(len.ToString)
            writer.WriteEndElement()
        End Sub

        Public Sub loadXML(ByVal myAUDIO As XmlNode)
            type = [Enum].Parse(GetType(AudioType), myAUDIO.Item("Type").InnerText)
            info = myAUDIO.Item("Info").InnerText
            len = CInt(myAUDIO.Item("Len").InnerText)
        End Sub
    End Structure

End Module
