' Keeps two audio repositories, one of type SLU_REPO and one of type ZAC_REPO. Each maps a
' mnemokey to a three-digit file id and to an audio length, using two hashtables kept in step by
' the same key. SdCardStorage picks a repository by RepoType and saves both inside an SDCARD
' element, with one child per repository named after its type. Loading rebuilds each repository
' from that element name. tREPO looks entries up in both directions, finds free ids, removes by
' key or id, and reads and writes its entries as XML. tREPO is a structure holding Hashtable
' references, so its copies share the tables and edits made through a copy reach the original.
Imports System.Xml

Public Module sd

    Public Structure SdCardStorage
        Public SLU_WAVE_REPO As tREPO
        Public ZAC_WAVE_REPO As tREPO

        Public Sub init()
            ' Must run before add or any lookup, because it creates the hashtables; in a default
            ' tREPO they are Nothing.
            Me.SLU_WAVE_REPO.init(BEST_H.RepoType.SLU_REPO)
            Me.ZAC_WAVE_REPO.init(BEST_H.RepoType.ZAC_REPO)
        End Sub

        ''' <summary>
        ''' Replaces the slot chosen by _type with _repo; any other type leaves both slots as they
        ''' were.
        ''' </summary>
        Public Sub update_repo(_repo As tREPO, _type As BEST_H.RepoType)
            If _type = BEST_H.RepoType.SLU_REPO Then
                Me.SLU_WAVE_REPO = _repo
            End If
            If _type = BEST_H.RepoType.ZAC_REPO Then
                Me.ZAC_WAVE_REPO = _repo
            End If
        End Sub

        Public Function get_repo_id_by_mnemokey(type_repo As BEST_H.RepoType, repo_key As String) As String
            ' Returns the padded id, or "" when the mnemokey is absent; "__ERROR__" comes only
            ' from a type other than the two.
            If type_repo = BEST_H.RepoType.SLU_REPO Then Return SLU_WAVE_REPO.seek_id_by_mnemokey(repo_key)
            If type_repo = BEST_H.RepoType.ZAC_REPO Then Return ZAC_WAVE_REPO.seek_id_by_mnemokey(repo_key)
            Return "__ERROR__"
        End Function

        ''' <summary>
        ''' For an unknown type the result is a fresh tREPO whose tables are Nothing. Otherwise the
        ''' returned copy shares its hashtables with the stored repository, so adds and removals
        ''' made through it change this storage too.
        ''' </summary>
        Public Function get_repo(type_repo As BEST_H.RepoType) As tREPO
            Dim repo As New tREPO
            If type_repo = BEST_H.RepoType.SLU_REPO Then
                repo = Me.SLU_WAVE_REPO
            ElseIf type_repo = BEST_H.RepoType.ZAC_REPO Then
                repo = Me.ZAC_WAVE_REPO
            End If
            Return repo
        End Function

#Region "XML"
        Public Sub save_xml(ByRef writer As XmlTextWriter)
            writer.WriteStartElement("SDCARD")
            Me.SLU_WAVE_REPO.save_xml(writer)
            Me.ZAC_WAVE_REPO.save_xml(writer)
            writer.WriteEndElement()
        End Sub

        ''' <summary>
        ''' mySD must be the parent of SDCARD, and SDCARD must hold SLU_REPO and ZAC_REPO children,
        ''' or Item yields Nothing and loading fails.
        ''' </summary>
        Public Sub load_xml(mySD As XmlNode)
            Me.SLU_WAVE_REPO = New tREPO
            Me.ZAC_WAVE_REPO = New tREPO

            Me.SLU_WAVE_REPO.load_xml(mySD.Item("SDCARD").Item("SLU_REPO"))

            Me.ZAC_WAVE_REPO.load_xml(mySD.Item("SDCARD").Item("ZAC_REPO"))
        End Sub

#End Region
    End Structure

    Public Structure tREPO
        ''' <summary>
        ''' Maps each mnemokey to an id string padded to at least three digits, so "7" is stored as
        ''' "007".
        ''' </summary>
        Public fileTABLE As System.Collections.Hashtable
        ''' <summary>
        ''' Maps the same mnemokeys to an audio length. add and the removals change both tables
        ''' together, so save_xml can read both tables for every key.
        ''' </summary>
        Public FileTABLE2 As System.Collections.Hashtable
        Public type As BEST_H.RepoType
        Public lenTotal As Integer
#Region "FUNCTIONS"
        Public Function convert_from_type(type_repo As BEST_H.RepoType) As String
            Select Case type_repo
                Case BEST_H.RepoType.SLU_REPO
                    Return "SLU_REPO"
                Case BEST_H.RepoType.ZAC_REPO
                    Return "ZAC_REPO"
                Case Else
                    Return "REPO_ERROR"
            End Select
        End Function

        Public Function convert_to_type(type_text As String) As BEST_H.RepoType
            Select Case type_text
                Case "SLU_REPO"
                    Return BEST_H.RepoType.SLU_REPO
                Case "ZAC_REPO"
                    Return BEST_H.RepoType.ZAC_REPO
            End Select
            Return BEST_H.RepoType.REPO_ERROR
        End Function

        ''' <summary>
        ''' Returns the lowest number from 0 to 999 whose padded form is not used as an id, or -1
        ''' when all thousand are taken. For example, with "000" and "001" stored it returns 2. Each
        ''' candidate scans every entry.
        ''' </summary>
        Public ReadOnly Property valid_id() As Integer
            Get
            Dim id As Integer

            id = 0

            For id = 0 To 999
                If seek_mnemokey_by_id(id.ToString.PadLeft(3, "0"c)) = "" Then
                    Return id
                End If
            Next

            Return -1

            End Get
        End Property

        Public Sub init(_type As BEST_H.RepoType)
            Me.type = _type
            Me.fileTABLE = New System.Collections.Hashtable
            Me.FileTABLE2 = New System.Collections.Hashtable
        End Sub

        ''' <summary>
        ''' Padding makes "5" and "005" the same id for reverse lookups. Hashtable.Add throws if the
        ''' mnemokey is already present.
        ''' </summary>
        Public Sub add(mnemokey As String, id As String, Optional audiolen As Integer = 0)
            id = id.ToString.PadLeft(3, "0"c)
            Me.fileTABLE.Add(mnemokey, id)
            Me.FileTABLE2.Add(mnemokey, audiolen)
        End Sub

        Public Sub remove_by_name(mnemokey As String)
            Me.fileTABLE.Remove(mnemokey)
            Me.FileTABLE2.Remove(mnemokey)
        End Sub

        ''' <summary>
        ''' Lets callers write repo.by_id -= id and repo.by_name -= mnemokey: the copy taken by Get
        ''' shares the tables, so the entry goes from this repository too.
        ''' </summary>
        Public Class tREMOVE
            Public repo As tREPO
            Public isID As Boolean
            ''' <summary>
            ''' Picks the removal by isID and returns the same object, which the property's Set then
            ''' receives.
            ''' </summary>
            Public Shared Operator -(ByVal r As tREMOVE, ByVal key As String) As tREMOVE
                If r.isID Then r.repo.remove_by_id(key) Else r.repo.remove_by_name(key)
                Return r
            End Operator
        End Class

        ''' <summary>
        ''' The empty Set exists only so that -= can be applied to the property; whatever value is
        ''' assigned to it is dropped.
        ''' </summary>
        Public Property by_id() As tREMOVE
            Get
                Return New tREMOVE With {.repo = Me, .isID = True}
            End Get
            Set(ByVal value As tREMOVE)
            End Set
        End Property

        Public Property by_name() As tREMOVE
            Get
                Return New tREMOVE With {.repo = Me, .isID = False}
            End Get
            Set(ByVal value As tREMOVE)
            End Set
        End Property

        ''' <summary>
        ''' Pads the id, finds its mnemokey by reverse scan and removes that key from both tables;
        ''' an unknown id removes nothing.
        ''' </summary>
        Public Sub remove_by_id(id As String)
            Dim mnemo As String = ""

            id = id.ToString.PadLeft(3, "0"c)

            mnemo = CStr(Me.seek_mnemokey_by_id(id))

            If mnemo <> "" Then
                Me.remove_by_name(mnemo)
            End If

        End Sub

        Public Function seek_id_by_mnemokey(mnemokey As String) As String
            If Me.fileTABLE.ContainsKey(mnemokey) Then
                Return CStr(Me.fileTABLE.Item(mnemokey))
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Scans every key, so the cost grows with table size. Returns "" when no entry has the id;
        ''' if ids repeat, the first match in hashtable order is returned.
        ''' </summary>
        Public Function seek_mnemokey_by_id(id As String) As Object
            Dim myKey As String
            Dim ret As String

            ret = ""

            id = id.ToString.PadLeft(3, "0"c)

            For Each myKey In Me.fileTABLE.Keys
                If Me.fileTABLE.Item(myKey) = id Then
                    ret = myKey
                    Exit For
                End If
            Next

            Return ret
        End Function

        ''' <summary>
        ''' Returns the table's live key collection rather than a copy, so adding or removing
        ''' entries while enumerating it throws.
        ''' </summary>
        Public Function list_of_mnemokeys() As ICollection
            Dim Ret As ICollection

            Ret = Me.fileTABLE.Keys

            Return Ret
        End Function
#End Region

#Region "XML"
        '############################################################### REPOSITORY MANAGEMENT

        Public Sub save_xml(ByRef writer As XmlTextWriter)
            Dim indexEntry As Integer = 0

            writer.WriteStartElement(Me.convert_from_type(Me.type))

            For Each entry As String In Me.fileTABLE.Keys
                ' load_xml reads every child node whatever its name, taking Key, Value and
                ' AudioLen from each.
                writer.WriteStartElement("Entry_" & indexEntry.ToString)
                writer.WriteStartElement("Key")
                writer.WriteString(entry.ToString)
                writer.WriteEndElement()
                writer.WriteStartElement("Value")
                writer.WriteString(fileTABLE.Item(entry).ToString)
                writer.WriteEndElement()
                writer.WriteStartElement("AudioLen")
                ' Relies on FileTABLE2 holding the same key; a missing entry would make ToString
                ' fail on Nothing.
                writer.WriteString(FileTABLE2.Item(entry).ToString)
                writer.WriteEndElement()
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()

        End Sub

        Public Sub export_xml(ByRef tarDNstream As IO.Stream)
            ' Writes UTF-8 to the caller's stream. Close at the end also closes that stream, so
            ' the caller cannot write to it afterwards.
            Dim writer As New XmlTextWriter(tarDNstream, System.Text.Encoding.UTF8)

            writer.WriteStartDocument(True)
            writer.Formatting = Formatting.Indented
            writer.Indentation = 2

            Me.save_xml(writer)
            writer.WriteEndDocument()
            writer.Close()

        End Sub

        Public Sub load_xml(myRepoNode As XmlNode)
            ' init replaces both tables, so loading discards any earlier entries. An element name
            ' other than the two type names gives REPO_ERROR.
            Me.init(Me.convert_to_type(myRepoNode.Name))

            For Each audioNode As XmlNode In myRepoNode.ChildNodes()
                ' Each child needs Key, Value and AudioLen, with a numeric length, or Item returns
                ' Nothing or CInt throws; add pads Value again.
                Me.add(audioNode.Item("Key").InnerText, audioNode.Item("Value").InnerText, CInt(audioNode.Item("AudioLen").InnerText))
            Next
        End Sub

#End Region

    End Structure

    Public Structure fAudio
        'variabili da passare come parametri nelle funzioni SD e SLU
        '(per non riscrivere il codice)
        Public id As String 'file audio id
        Public name As String 'file audio mnemokey
        Public type As BEST_H.RepoType 'repository type
        Public duration As Integer 'file audio lenght
    End Structure

End Module
