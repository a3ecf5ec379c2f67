Imports System.Xml

Public Module ecu

    ''' <summary>
    ''' Unita' di espansione (EV8Z) con gli slot da 2 a 9. Come tSLU, slot e' una Hashtable, quindi
    ''' le copie della struttura condividono la stessa tabella.
    ''' </summary>
    Public Structure tECU
        Public bus As String            ' "x:n"
        Public slot As Hashtable
        Public hasBCK As Boolean
        Public xPOS As Integer
        Public yPOS As Integer

        Public Sub New(ByVal _bus As String)
            bus = _bus
            slot = New Hashtable()
        End Sub

        Public ReadOnly Property zacs() As List(Of zac.tZAC)
            Get
                Return slot.Values.OfType(Of zac.tZAC).ToList
            End Get
        End Property

        Public ReadOnly Property mmls() As List(Of mml.tMML)
            Get
                Return slot.Values.OfType(Of mml.tMML).ToList
            End Get
        End Property

        Public ReadOnly Property mius() As List(Of miu.tMIU)
            Get
                Return slot.Values.OfType(Of miu.tMIU).ToList
            End Get
        End Property

        ''' <summary>
        ''' Come tSLU.RightSlotIsEmpty, ma l'ultimo slot di una ECU e' il 9.
        ''' </summary>
        Private Function RightSlotIsEmpty(ByVal SlotINT As Integer, ByRef bIsMML As Boolean) As Boolean
            Dim theRightSlot As Integer = SlotINT + 1
            If theRightSlot >= 10 Then Return False
            If (Not (slot.ContainsKey(theRightSlot))) Then
                Return True
            Else
                If (TypeOf (slot(theRightSlot)) Is mml.tMML) Then bIsMML = True Else bIsMML = False
            End If
            Return False
        End Function

        ''' <summary>
        ''' Mml riceve l'MML dello slot a destra; il nome diventa "" se lo slot e' vuoto, e Mml resta
        ''' com'e' per l'ultimo slot o se a destra c'e' un'altra scheda.
        ''' </summary>
        Public Sub GetNextMML(ByRef Mml As mml.tMML, ByVal SlotINT As Integer)
            Dim AMML As Boolean
            If RightSlotIsEmpty(SlotINT, AMML) Then
                Mml.name = ""
            Else
                If AMML Then Mml = CType(slot(SlotINT + 1), mml.tMML)
            End If
        End Sub

        ''' <summary>
        ''' zac resta com'e' se lo slot precedente e' vuoto o contiene un'altra scheda.
        ''' </summary>
        Public Sub GetPrevZAC(ByRef zac As zac.tZAC, ByVal SlotINT As Integer)
            Dim prevslot As Integer = SlotINT - 1
            If TypeOf (slot(prevslot)) Is zac.tZAC Then
                zac = CType(slot(prevslot), zac.tZAC)
            End If
        End Sub

        ''' <summary>
        ''' Legge Info e Slots scritti da save_xml, aggiungendo le schede alla tabella esistente.
        ''' </summary>
        Public Sub load_xml(ByVal myOpEcu As XmlNode)
            bus = myOpEcu("Info")("Bus").InnerText
            xPOS = myOpEcu("Info")("X_POS").InnerText
            yPOS = myOpEcu("Info")("Y_POS").InnerText
            hasBCK = myOpEcu("Info")("HasBCK").InnerText = "True"
            If slot Is Nothing Then slot = New Hashtable()
            load_slot_cards(myOpEcu("Slots"), slot)
        End Sub

        Public Sub save_xml(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("Info")
            writer.WriteStartElement("Bus")
            writer.WriteString(bus)
            writer.WriteEndElement()
            writer.WriteStartElement("X_POS")
            writer.WriteString(xPOS.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("Y_POS")
            writer.WriteString(yPOS.ToString)
            writer.WriteEndElement()
            writer.WriteStartElement("HasBCK")
            writer.WriteString(hasBCK.ToString)
            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.WriteStartElement("Slots")
            save_slot_cards(writer, slot)
            writer.WriteEndElement()
        End Sub
    End Structure

    ''' <summary>
    ''' Le schede di una tabella di slot come le scrive tSLU: un elemento BUS... per scheda, con
    ''' Type ZAC/SAC/MML/MIU.
    ''' </summary>
    Friend Sub save_slot_cards(ByVal writer As XmlTextWriter, ByVal slots As Hashtable)
        For Each aSlot As Object In slots.Values
            If TypeOf (aSlot) Is zac.tZAC Then
                CType(aSlot, zac.tZAC).save_xml(writer)
            ElseIf TypeOf (aSlot) Is sac.tSAC Then
                CType(aSlot, sac.tSAC).save_xml(writer)
            ElseIf TypeOf (aSlot) Is mml.tMML Then
                CType(aSlot, mml.tMML).save_xml(writer)
            ElseIf TypeOf (aSlot) Is miu.tMIU Then
                CType(aSlot, miu.tMIU).save_xml(writer)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Aggiunge a slots le schede scritte da save_slot_cards; come in tSLU, il terzo campo del
    ''' nome dell'elemento e' lo slot.
    ''' </summary>
    Friend Sub load_slot_cards(ByVal n As XmlNode, ByVal slots As Hashtable)
        For Each aSlot As XmlNode In n.ChildNodes
            Dim slotINT As Integer = CInt(aSlot.Name.Replace("_", ":").Substring(3).Split(":"c)(2))
            Select Case aSlot("Type").InnerText
                Case "ZAC"
                    Dim aZAC As New zac.tZAC
                    aZAC.load_xml(aSlot)
                    slots.Add(slotINT, aZAC)
                Case "SAC"
                    Dim aSAC As New sac.tSAC
                    aSAC.load_xml(aSlot)
                    slots.Add(slotINT, aSAC)
                Case "MML"
                    Dim AMML As New mml.tMML
                    AMML.load_xml(aSlot)
                    slots.Add(slotINT, AMML)
                Case "MIU"
                    Dim AMIU As New miu.tMIU
                    AMIU.load_xml(aSlot)
                    slots.Add(slotINT, AMIU)
            End Select
        Next
    End Sub

End Module
