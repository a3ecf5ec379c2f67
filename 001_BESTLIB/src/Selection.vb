' Keeps a table of 1000 numbered entries, each with a destination string and a used flag, and
' writes and reads it as XML. EntryTable.Initialize creates the list, so it must run before the
' other table methods; load_xml calls it itself. Entries are structures, so get_entry returns a
' copy, and a change is kept only when passed back through set_entry.
Imports System.Xml
Public Module sel

    Public Structure tDABENTRY
        Private selId As Integer
        Private destination As String
        Private used As Boolean

        Public Sub init(ByVal _selid As Integer)
            selId = _selid
            ' "empty" marks a free entry; the dest setter also treats this text as unused.
            destination = "empty"
            used = False
        End Sub

        Public Sub clear_dest()
            destination = "empty"
            used = False
        End Sub

        Public Property id() As Integer
            Set(ByVal _id As Integer)
            selId = _id
            ' Assigning an id marks the entry used even though the destination is unchanged.
            used = True
            End Set
            Get
            Return selId
            End Get
        End Property

        Public Property dest() As String
            Set(ByVal _dest As String)
            destination = _dest
            used = Not (destination.Equals("empty"))
            End Set
            Get
            Return destination
            End Get
        End Property

        Public ReadOnly Property addr() As String
            Get
            ' Keeps the text before the first hyphen with spaces removed, so "12 AB - Foo" gives
            ' "12AB".
            Return destination.Split("-"c)(0).Replace(" ", "")
            End Get
        End Property

        Public Function isUsed() As Boolean
            Return used
        End Function

        Public Sub save_xml(ByRef writer As XmlTextWriter)
            ' Element "ID" plus the number, text "DEST" plus the destination; load_xml strips
            ' these two prefixes.
            writer.WriteStartElement("ID" & selId.ToString)
            writer.WriteString("DEST" & destination)
            writer.WriteEndElement()
        End Sub
        Public Sub load_xml(ByVal myEntry As XmlNode)
            Me.init(CInt(myEntry.Name.Substring(2)))
            ' Used is recomputed here, so a saved "DESTempty" loads as free.
            Me.dest = myEntry.InnerText.Substring(4)
        End Sub
    End Structure

    Public Structure EntryTable
        Private DAB As List(Of tDABENTRY)

        Public Sub Initialize()
            DAB = New List(Of tDABENTRY)
            Dim i As Integer = 0
            Dim entry As tDABENTRY
            For i = 0 To 999
                entry = Nothing
                entry.init(i)
                DAB.Add(entry)
            Next
        End Sub
        Public Function get_valid_id() As List(Of Integer)
            Dim myList As New List(Of Integer)
            For Each entry As tDABENTRY In DAB
                If Not entry.isUsed() Then
                    ' Returns the ids of free entries in ascending order.
                    myList.Add(entry.id)
                End If
            Next
            Return myList
        End Function

        Public Function get_all() As List(Of tDABENTRY)
            Return DAB
        End Function

        Public Function get_entry(ByVal id As Integer) As tDABENTRY
            Return DAB.Item(id)
        End Function

        Public Sub set_entry(ByVal entry As tDABENTRY)
            ' Relies on each id equalling its list position, which Initialize sets up for ids 0 to
            ' 999.
            DAB.RemoveAt(entry.id)
            DAB.Insert(entry.id, entry)
        End Sub
        Public Sub save_xml(ByRef writer As XmlTextWriter)

            For Each entry As tDABENTRY In DAB
                entry.save_xml(writer)
            Next
        End Sub
        Public Sub load_xml(ByRef mySEL As XmlNode)
            Me.Initialize()
            For Each myEntry As XmlNode In mySEL.ChildNodes
                Dim tempentry As tDABENTRY = Nothing
                Dim id As Integer = CInt(myEntry.Name.Substring(2))
                ' Skips ids above 999 so set_entry stays within the list.
                If id > 999 Then
                Else
                    tempentry.load_xml(myEntry)
                    Me.set_entry(tempentry)
                End If
            Next


        End Sub
    End Structure

End Module
