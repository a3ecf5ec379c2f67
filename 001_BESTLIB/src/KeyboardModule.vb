' Models a keyboard unit as a structure that holds a bus address, display and check settings, and
' a list of key structures, each key carrying a function type and an execution pack. Keyboards are
' built either from a type, which sizes a default key list, or from an XML element. In that case
' load_xml sets the type before load_keys_xml, because init_keys sizes the list from it and each
' XML key then overwrites a slot by position. save_xml writes the matching layout: one K-prefixed
' element per keyboard, with a Keys element holding K0, K1 and so on. Equalizer helpers average or
' overwrite sound settings across keys whose pack type is not NONE.
Imports BEST_LIB.BEST_H
Imports System.Text
Imports System.Xml
Imports BEST_LIB.Funzioni
Imports System.BitConverter

''' <summary>
''' Groups the keyboard structure and its key structure, so both are reachable without qualification
''' from code that imports the module.
''' </summary>
Public Module kbd

    ''' <summary>
    ''' Keyboard record. It is a value type, but keys is a List reference, so copies of a tKBD share
    ''' one key list unless init_keys or load_xml gives them a new one.
    ''' </summary>
    Public Structure tKBD

#Region "VAR"

        ''' <summary>
        ''' Slot list whose length is fixed by init_keys from the type: 1 slot for most types, 7 for
        ''' KBD6 and 5 for KBDD. Methods replace elements by index rather than growing the list.
        ''' </summary>
        Public keys As List(Of tKey)
        Private hwID As String 'HwID
        ''' <summary>
        ''' Stored as "bus.id", for example "2.5". The bus and id properties split on the dot, and
        ''' XML stores the dot as an underscore.
        ''' </summary>
        Private bus_id As String 'BUS_ID
        Public name As String 'Name
        Public type As KbdType 'Type
        Public checkMIC As Boolean 'CheckMIC      
        Public allChime As Boolean
        Public allChimeName As String
        ''' <summary>
        ''' Position values copied from set_position or the X_POS/Y_POS elements. They are only
        ''' stored and serialized here.
        ''' </summary>
        Public xPOS As Integer
        Public yPOS As Integer
        ''' <summary>
        ''' Also forms the XML element name: save_xml writes "K" plus this value, and load_xml
        ''' parses it back from that name.
        ''' </summary>
        Public uniqueID As Long
        Public checkMusic As Boolean

#End Region
#Region "TYPE MANAGEMENT"
        ''' <summary>
        ''' Returns True at the first key whose pack type is not NONE, and False for an empty list
        ''' or one where every pack is NONE.
        ''' </summary>
        Public Function AtLeastOneKeysIsValid() As Boolean
            For i = 0 To keys.Count - 1
                Dim mySOUND As exec_pack.soundPak = keys(i).exPACK.payload
                If keys(i).exPACK.type <> PackType.NONE Then
                    Return True
                End If
            Next
            Return False
        End Function
        ''' <summary>
        ''' Sums the sound settings of each key with a non-NONE pack, then divides by that count.
        ''' With two keys at vol 10 and 15 the sum is 25 and 25/2=12.5, which is assigned back to
        ''' the Integer and rounds half-to-even to 12. With no such keys all four outputs stay 0.
        ''' </summary>
        Public Sub GetEqualizerMeanValues(ByRef vol As Integer, ByRef bass As Integer, ByRef mid As Integer, ByRef treb As Integer)
            Dim n As Integer = 0
            vol = 0
            bass = 0
            mid = 0
            treb = 0
            For i = 0 To keys.Count - 1
                Dim mySOUND As exec_pack.soundPak = keys(i).exPACK.payload
                If keys(i).exPACK.type <> PackType.NONE Then
                    vol += mySOUND.vol
                    bass += mySOUND.bass
                    mid += mySOUND.mid
                    treb += mySOUND.treb
                    n += 1
                End If
            Next
            ' Guards the divisions, so a keyboard with no active packs yields zeros instead of a
            ' division by zero.
            If n <> 0 Then
                vol /= n
                bass /= n
                mid /= n
                treb /= n
            End If
        End Sub
        ''' <summary>
        ''' Writes the same four values into each key with a non-NONE pack.
        ''' </summary>
        Public Sub UpdateEqualizerValues(ByVal vol As Integer, ByVal bass As Integer, ByVal mid As Integer, ByVal treb As Integer)
            For i = 0 To keys.Count - 1
                Dim mySOUND As exec_pack.soundPak
                If keys(i).exPACK.type <> PackType.NONE Then
                    ' keys(i) returns a copy of the tKey structure. The edited sound settings go
                    ' back into that copy's payload, and the copy goes back into the list through
                    ' set_key. Editing keys(i) directly would be lost.
                    Dim myKEY As tKey = keys(i)
                    mySOUND = myKEY.exPACK.payload
                    mySOUND.vol = vol
                    mySOUND.bass = bass
                    mySOUND.mid = mid
                    mySOUND.treb = treb
                    myKEY.exPACK.payload = mySOUND
                    set_key(i, myKEY)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Builds a multi-line summary from localized labels: name, bus, id, the mic check state,
        ''' then a numbered block for each key whose type is not NONE.
        ''' </summary>
        Public Function get_description() As String
            Dim s As New StringBuilder
            s.AppendLine(String.Format("{0}: {1}", GetMess(154), name))
            s.AppendLine(String.Format("{0}: {1}", GetMess(227), bus))
            s.AppendLine(String.Format("{0}: {1}", GetMess(160), id))
            If checkMIC Then
                s.AppendLine(String.Format("{0}: {1}", GetMess(231), GetMess(192)))
            Else
                s.AppendLine(String.Format("{0}: {1}", GetMess(231), GetMess(193)))
            End If
            s.AppendLine()


            For i = 0 To keys.Count - 1
                Dim myKEY = keys(i)
                If myKEY.type <> KeyType.NONE Then
                    ' Key numbers are shown 1-based, so slot 0 appears as key 1. Skipped NONE
                    ' slots leave gaps in the numbering.
                    s.AppendLine(String.Format("{0} {1}", GetMess(139), i + 1))
                    s.AppendLine(myKEY.exPACK.get_description)
                End If
            Next
            'print
            s.Replace(vbCrLf, "<BR>")
            ' The CRLF-to-<BR> replacement above turns the text into HTML line breaks for display.
            Return s.ToString
        End Function
#End Region
#Region "type"
        ''' <summary>
        ''' Maps the XML Type text to KbdType. It is the inverse of convert_from_type for the seven
        ''' listed names.
        ''' </summary>
        Public Function convert_to_type(ByVal type_text As String) As KbdType
            Select Case type_text
                Case "KBDD"
                    Return KbdType.KBDD
                Case "KBD1"
                    Return KbdType.KBD1
                Case "KBD6"
                    Return KbdType.KBD6
                Case "KBVVF"
                    Return KbdType.KBVVF
                Case "KBVVFP"
                    Return KbdType.KBVVFP
                Case "KBISP1000"
                    Return KbdType.KBISP1000
                Case "KBATI1000"
                    Return KbdType.KBATI1000

                Case Else
                    Return "ERR"
            End Select
        End Function

        ''' <summary>
        ''' Produces the exact strings convert_to_type accepts, so a saved Type element reads back
        ''' as the same KbdType.
        ''' </summary>
        Public Function convert_from_type(ByVal kbd_type As KbdType) As String
            Select Case kbd_type
                Case KbdType.KBD1
                    Return "KBD1"
                Case KbdType.KBD6
                    Return "KBD6"
                Case KbdType.KBDD
                    Return "KBDD"
                Case KbdType.KBVVF
                    Return "KBVVF"
                Case KbdType.KBVVFP
                    Return "KBVVFP"
                Case KbdType.KBISP1000
                    Return "KBISP1000"
                Case KbdType.KBATI1000
                    Return "KBATI1000"
                Case Else
                    Return "ERR"
            End Select
        End Function

        Public Sub set_hwid(ByVal _hwid As String)
            hwID = _hwid
        End Sub

        Public Sub set_name(ByVal _name As String)
            name = _name
        End Sub

        Public Function get_name() As String
            Return name
        End Function

        ''' <summary>
        ''' Raw "bus.id" string, without the dot-to-underscore conversion used in XML.
        ''' </summary>
        Public ReadOnly Property busid() As String
            Get
                Return bus_id
            End Get
        End Property

        ''' <summary>
        ''' Empties and refills the existing list instead of replacing it, so any tKBD sharing this
        ''' list sees the new keys. keys must already be non-null. Each tKey is copied by value on
        ''' Add.
        ''' </summary>
        Public Sub set_keys(ByVal _keys As List(Of tKey))
            keys.Clear()
            For i = 0 To _keys.Count - 1
                Dim newKey = _keys(i)
                keys.Add(newKey)
            Next

        End Sub
        Public Function get_keys() As List(Of tKey)
            Return keys
        End Function

        Public Sub set_type(ByVal _type As KbdType)
            type = _type
        End Sub
        Public Function get_type() As KbdType
            Return type
        End Function

        Public Sub set_checkMusic(ByVal _chmusic As Boolean)
            checkMusic = _chmusic
        End Sub
        Public Function get_checkMusic() As Boolean
            Return checkMusic
        End Function

        Public Sub set_checkMic(ByVal _chmic As Boolean)
            checkMIC = _chmic
        End Sub
        Public Function get_checkMic() As Boolean
            Return checkMIC
        End Function

        ''' <summary>
        ''' Text after the first dot of bus_id. Setting it keeps the bus part, so "2.5" with id "7"
        ''' becomes "2.7". bus_id must hold a dot, as both constructors and load_xml ensure. Without
        ''' one, Split(".")(1) throws IndexOutOfRangeException.
        ''' </summary>
        Public Property id() As String
            Set(ByVal _id As String)
                bus_id = bus_id.Split(".")(0) & "." & _id
            End Set
            Get
                Return bus_id.Split(".")(1)
            End Get
        End Property

        ''' <summary>
        ''' Text before the first dot. Setting bus "3" on "2.5" gives "3.5", keeping the id part.
        ''' </summary>
        Public Property bus() As String
            Set(ByVal _bus As String)
                bus_id = _bus & "." & bus_id.Split(".")(1)
            End Set
            Get
                Return bus_id.Split(".")(0)
            End Get
        End Property

        Public ReadOnly Property number_of_keys() As Integer
            Get
                Return keys.Count
            End Get
        End Property

        ''' <summary>
        ''' Replaces the slot in place, leaving the list length unchanged. key_id must be within
        ''' 0..Count-1, or RemoveAt throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Sub set_key(ByVal key_id As Integer, ByVal key As tKey)
            keys.RemoveAt(key_id)
            keys.Insert(key_id, key)

        End Sub
        ''' <summary>
        ''' Expects at least two elements: index 0 is x and index 1 is y.
        ''' </summary>
        Public Sub set_position(ByVal kbdpos() As Integer)
            xPOS = kbdpos(0)
            yPOS = kbdpos(1)
        End Sub


        Public Sub New(ByVal kXml As XmlElement)
            type = convert_to_type(kXml.Item("Type").InnerText)
            load_xml(kXml)
        End Sub

        Public Sub New(ByVal kTYPE As KbdType)
            ' Takes the first four bytes of the current tick count's byte form as an Int32 and
            ' widens it to Long for the unique id.
            uniqueID = BitConverter.ToInt32((BitConverter.GetBytes(Now.Ticks)), 0)
            ' A new keyboard starts at bus 0, id 0, so its default name ends in "_0.0".
            bus_id = "0.0"
            type = kTYPE
            Dim n As Integer = 0
            Select Case kTYPE
                Case KbdType.KBD1
                    n = 1
                    name = labelKBD1 & "_" & bus_id
                Case KbdType.KBD6
                    n = 7
                    name = labelKBD6 & "_" & bus_id
                Case KbdType.KBDD
                    n = 5
                    name = labelKBDD & "_" & bus_id
                Case KbdType.KBVVF
                    n = 1
                    name = labelKBVVF & "_" & bus_id
                Case KbdType.KBVVFP
                    n = 1
                    name = labelKBVVFP & "_" & bus_id
                Case KbdType.KBISP1000
                    n = 1
                    name = labelKBISP1000 & "_" & bus_id
                Case KbdType.KBATI1000
                    n = 1
                    name = labelKBATI1000 & "_" & bus_id
            End Select
            ' Builds the default key slots for the type set above.
            init_keys()
        End Sub
        ''' <summary>
        ''' Copies identity, settings and type from another keyboard. keys is assigned by reference,
        ''' so both keyboards then share one list. Position, uniqueID and the chime fields are left
        ''' unchanged.
        ''' </summary>
        Public Sub load_from_other_kbd(ByVal k As tKBD)
            hwID = k.hwID
            bus_id = k.bus_id
            name = k.name
            checkMIC = k.checkMIC
            checkMusic = k.checkMusic
            keys = k.keys
            type = k.type

        End Sub
        ''' <summary>
        ''' Rebuilds keys as a new list of default slots for the current type: 1 slot for the
        ''' single-key types, 7 for KBD6 (0 to 6), and for KBDD 4 plain slots plus a fifth end slot.
        ''' Any other type value leaves the list empty.
        ''' </summary>
        Public Sub init_keys()
            Dim n As Integer = 0
            keys = New List(Of tKey)
            Select Case type
                Case KbdType.KBD1
                    keys.Add(New tKey)
                Case KbdType.KBVVF
                    keys.Add(New tKey)
                Case KbdType.KBVVFP
                    keys.Add(New tKey)
                Case KbdType.KBISP1000
                    keys.Add(New tKey)
                Case KbdType.KBATI1000
                    keys.Add(New tKey)
                Case KbdType.KBD6
                    For n = 0 To 6
                        keys.Add(New tKey)
                    Next
                Case KbdType.KBDD
                    For n = 0 To 3
                        keys.Add(New tKey)
                    Next
                    'End Key
                    Dim myEND As New tKey
                    ' The KBDD end slot gets an empty sound pack and the DIALER_KEY type, so it
                    ' has a type even before anything is loaded into it.
                    myEND.emptyKEY(PackType.SOUND_PACKET)
                    myEND.setTYPE(KeyType.DIALER_KEY)
                    keys.Add(myEND)
            End Select

        End Sub
#End Region
#Region "XML"
        ''' <summary>
        ''' Reads the elements in the layout save_xml writes. X_POS and Y_POS text converts
        ''' implicitly to Integer.
        ''' </summary>
        Public Sub load_xml(ByVal myOpKD As XmlNode)
            Dim myOpX As XmlNode
            myOpX = myOpKD.Item("X_POS")
            xPOS = myOpX.InnerText

            myOpX = myOpKD.Item("Y_POS")
            yPOS = myOpX.InnerText

            myOpX = myOpKD.Item("BUS_ID")
            ' The keyboard element's own name, such as "K12345", has its leading K characters
            ' removed and is converted to the Long id 12345. myOpX still holds BUS_ID for the next
            ' step.
            uniqueID = myOpKD.Name.TrimStart("K")

            ' XML stores "2_5", and this turns it back into the dotted "2.5" form the bus and id
            ' properties need.
            bus_id = myOpX.InnerText.Replace("_", ".")

            myOpX = myOpKD.Item("Type")
            ' type must be set before load_keys_xml, because init_keys uses it to size the slot
            ' list.
            type = convert_to_type(myOpX.InnerText)

            myOpX = myOpKD.Item("Name")
            name = myOpX.InnerText

            myOpX = myOpKD.Item("CheckMIC")
            ' Compares with "True", the text Boolean.ToString writes in save_xml. Any other text
            ' reads as False.
            checkMIC = myOpX.InnerText = "True"
            checkMusic = False
            ' CheckMusic is read only for KBDD, and a missing element defaults it to True. Every
            ' other type gets False, even though save_xml writes the element for all types.
            If type = KbdType.KBDD Then
                myOpX = myOpKD.Item("CheckMusic")
                If Not IsNothing(myOpX) Then
                    checkMusic = myOpX.InnerText = "True"
                Else
                    checkMusic = True
                End If
            End If

            myOpX = myOpKD.Item("AllChime")
            If myOpX Is Nothing Then
                allChime = False
            Else
                allChime = myOpX.InnerText = "True"
            End If

            ' A missing element gives "". save_xml writes EMPTY for Nothing, and that reads back
            ' here as the literal text EMPTY.
            myOpX = myOpKD.Item("AllChimeName")
            If myOpX Is Nothing Then
                allChimeName = ""
            Else
                allChimeName = myOpX.InnerText
            End If
            load_keys_xml(myOpKD.Item("Keys"))
        End Sub
        ''' <summary>
        ''' Writes one element named "K" plus uniqueID, whose children mirror what load_xml reads.
        ''' HwID is written last, and load_xml does not read it back.
        ''' </summary>
        Public Sub save_xml(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("K" & uniqueID.ToString)

            writer.WriteStartElement("X_POS")
            writer.WriteString(xPOS.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Y_POS")
            writer.WriteString(yPOS.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("BUS_ID")
            writer.WriteString(bus_id.Replace(".", "_"))
            writer.WriteEndElement()
            writer.WriteStartElement("Type")
            writer.WriteString(convert_from_type(type))
            writer.WriteEndElement()
            writer.WriteStartElement("Name")
            writer.WriteString(name)
            writer.WriteEndElement()
            writer.WriteStartElement("CheckMIC")
            writer.WriteString(checkMIC.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("CheckMusic")
            writer.WriteString(checkMusic.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("AllChime")
            writer.WriteString(allChime.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("AllChimeName")
            If allChimeName Is Nothing Then
                writer.WriteString("EMPTY")
            Else
                writer.WriteString(allChimeName.ToString)
            End If
            writer.WriteEndElement()
            writer.WriteStartElement("Keys")
            save_key_xml(writer)
            writer.WriteEndElement()

            writer.WriteStartElement("HwID")
            writer.WriteString(hwID)
            writer.WriteEndElement()
            'end element
            writer.WriteEndElement()

        End Sub
        ''' <summary>
        ''' Replaces slot i with a fresh key of type NONE and an uninitialized-type pack.
        ''' </summary>
        Public Sub new_key(ByVal i As Integer)
            Dim K As New tKey
            K.new_key()
            set_key(i, K)
        End Sub
        ''' <summary>
        ''' Starts from the default slots for the type, then overwrites them by position with the
        ''' XML children, ignoring the child element names. Fewer children leave the remaining
        ''' defaults in place, such as the KBDD end key. More children than slots make RemoveAt
        ''' throw ArgumentOutOfRangeException.
        ''' </summary>
        Public Sub load_keys_xml(ByVal keyNODE As XmlNode)
            init_keys()

            For i = 0 To keyNODE.ChildNodes.Count - 1
                Dim mKEY As New tKey
                mKEY.load_xml(keyNODE.ChildNodes(i))
                keys.RemoveAt(i)
                keys.Insert(i, mKEY)
            Next
        End Sub
        ''' <summary>
        ''' Writes each slot as K0, K1 and so on in list order. That order is what load_keys_xml
        ''' relies on.
        ''' </summary>
        Public Sub save_key_xml(ByRef writer As XmlWriter)
            For i = 0 To keys.Count - 1
                Dim myKEY = keys(i)
                writer.WriteStartElement("K" & i.ToString)
                myKEY.save_xml(writer)
                writer.WriteEndElement()
            Next
        End Sub
#End Region
    End Structure

#Region "TKEY"
    ''' <summary>
    ''' Key record: a function type plus the execution pack it runs. Being a structure, it is copied
    ''' whenever read from a list.
    ''' </summary>
    Public Structure tKey


#Region "VAR"
        Public type As KeyType 'tipo di funzione del tasto
        Public exPACK As exec_pack.execPack
#End Region
        'type management
        Public Function conv_to_key_type(ByVal type_text As String) As KeyType
            Select Case type_text
                Case "ALARM_KEY"
                    Return KeyType.ALARM_KEY
                Case "ALL_KEY"
                    Return KeyType.ALL_KEY
                Case "MIC_KEY"
                    Return KeyType.MIC_KEY
                Case "MESSAGE_KEY"
                    Return KeyType.MESSAGE_KEY
                Case "MUSIC_KEY"
                    Return KeyType.MUSIC_KEY
                Case "DIALER_KEY"
                    Return KeyType.DIALER_KEY
                Case "ETH_KEY"
                    Return KeyType.ETH_KEY
                Case "CMD_KEY"
                    Return KeyType.CMD_KEY
                Case Else
                    Return KeyType.NONE
            End Select
        End Function
        ''' <summary>
        ''' Emits the same names conv_to_key_type accepts, so the Type element reads back to the
        ''' same value.
        ''' </summary>
        Public Function conv_from_key_type(ByVal key_type As KeyType) As String
            Select Case key_type
                Case KeyType.ALARM_KEY
                    Return "ALARM_KEY"
                Case KeyType.ALL_KEY
                    Return "ALL_KEY"
                Case KeyType.MIC_KEY
                    Return "MIC_KEY"
                Case KeyType.MESSAGE_KEY
                    Return "MESSAGE_KEY"
                Case KeyType.MUSIC_KEY
                    Return "MUSIC_KEY"
                Case KeyType.DIALER_KEY
                    Return "DIALER_KEY"
                Case KeyType.ETH_KEY
                    Return "ETH_KEY"
                Case KeyType.CMD_KEY
                    Return "CMD_KEY"
                Case Else
                    Return "NONE"
            End Select
        End Function

        ''' <summary>
        ''' Same as emptyKEY, but the pack type is fixed to NONE.
        ''' </summary>
        Public Sub new_key()
            type = KeyType.NONE
            exPACK.init_pack(PackType.NONE, False)
        End Sub
        'LOAD E SAVE
        Public Sub load_xml(ByVal myOpKEY As XmlNode)
            Dim opNODE As XmlNode

            opNODE = myOpKEY.Item("Type")
            type = conv_to_key_type(opNODE.InnerText)

            If type <> KeyType.NONE Then
                opNODE = myOpKEY.Item("EXEC_PACK")
                exPACK.loadXML(opNODE)
            End If
        End Sub
        Public Sub save_xml(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("Type")
            writer.WriteString(conv_from_key_type(type))
            writer.WriteEndElement()
            ' NONE keys are saved as the Type element alone.
            If type = KeyType.NONE Then
                Return
            End If
            
            writer.WriteStartElement("EXEC_PACK")
            exPACK.reportXML(writer)
            writer.WriteEndElement()
        End Sub
        'modifiers
        Public Sub setTOALL()
            type = KeyType.ALL_KEY
        End Sub
        Public Sub setDEST(ByVal newD As String)
            exPACK.destination = newD
        End Sub
        ''' <summary>
        ''' Clears the key type but prepares a pack of the given type. init_keys uses this for the
        ''' KBDD end slot before setting its type.
        ''' </summary>
        Public Sub emptyKEY(ByVal packType As PackType)
            type = KeyType.NONE
            exPACK.init_pack(packType, False)
        End Sub
        ''' <summary>
        ''' Resets the type and every listed pack field individually: empty destination and name, no
        ''' payload, priority 5, pack type NONE.
        ''' </summary>
        Public Sub DeleteKey()
            setTYPE(KeyType.NONE)
            exPACK.destination = ""
            exPACK.name = ""
            exPACK.payload = Nothing
            exPACK.priority = 5
            exPACK.type = PackType.NONE
        End Sub
        Public Sub setEXPACK(ByVal newEP As exec_pack.execPack)
            exPACK = newEP
        End Sub
        Public Sub setTYPE(ByVal newNN As KeyType)
            type = newNN
        End Sub
        'readers
        Public Function get_key_type() As KeyType
            Return type
        End Function
    End Structure

#End Region
End Module
