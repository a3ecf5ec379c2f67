Public Module grp

    ''' <summary>
    ''' Gruppo di destinazioni (zone "x:unita':slot") con un bus logico (fakebus). Come
    ''' CheckReport, la lista dei membri nasce al primo uso, perche' una struttura nuova ha Nothing.
    ''' </summary>
    Public Structure tGRP
        Public name As String
        Public fakebus As String
        Private member_list As List(Of String)

        Public ReadOnly Property members() As List(Of String)
            Get
                If IsNothing(member_list) Then
                    member_list = New List(Of String)
                End If
                Return member_list
            End Get
        End Property

        ''' <summary>
        ''' Assegnare aggiunge un membro; la lettura da' "", cosi' g.member += dest aggiunge dest.
        ''' </summary>
        Public Property member() As String
            Get
                Return ""
            End Get
            Set(ByVal dest As String)
                members.Add(dest)
            End Set
        End Property

        Public Sub clear_members()
            member_list = New List(Of String)
        End Sub
    End Structure

End Module
