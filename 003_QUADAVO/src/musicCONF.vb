''' <summary>
''' A dialog that lists each project entry with music enabled, sorted by bus, and edits one music
''' volume per listed row. populateZACLIST fills the list, the row-to-bus table hashzac and the
''' volume list zacs, which share row indices. Selecting a row loads its volume into MUSIC_NUM. The
''' slider MUSIC_VOL, the numeric box and the mute checkbox keep each other in step through musVECT,
''' where -72 counts as muted. OK writes the first selected row's volume to every selected entry
''' through ProjMan.
''' </summary>
Public Class musicCONF


    Structure envol
        Dim en As Boolean
        Dim vol As Integer
    End Structure

    Private hashzac As New Hashtable
    Private zacs As New List(Of Integer)


    ''' <summary>
    ''' Slider position to volume table, in ascending order so the searches in NUM_VOL_ValueChanged
    ''' can stop at the first match. Index 0, -72, is the value the code treats as muted.
    ''' </summary>
    Private musVECT() As SByte = {-72, -32, -24, -16, -8, -7, -6, -5, -4, -3, -2, -1, 0, 2, 4}
    ''' <summary>
    ''' Holds -2 until a row has been selected, so it cannot equal a real list index.
    ''' </summary>
    Dim currentZAC As Integer = -2
    Sub populateZACLIST()
    hashzac = New Hashtable
        ZACLIST.Items.Clear()
        For Each entry In (From tZAC In BEST_LIB.Funzioni.ProjMan.all_zacs Order By tZAC.bus Select tZAC).ToList

            If entry.music Then
                ZACLIST.Items.Add(entry.name)

                ' The key is the row just added, and zacs gets the volume at that same position,
                ' so both can be read by list index.
                hashzac.Add(ZACLIST.Items.Count - 1, entry.bus)
                zacs.Add(entry.music_vol)
            End If
            
        Next
        ZACLIST.Update()
    End Sub


 
    Sub saveconf()
        If ZACLIST.SelectedIndices.Count <> 0 Then

            For Each ss In ZACLIST.SelectedIndices

                Dim ss_tzac As BEST_LIB.zac.tZAC = BEST_LIB.Funzioni.ProjMan.get_zac(hashzac(ss))

                ' Each selected entry receives the volume of the first selected row, not its own
                ' stored value.
                ss_tzac.music_vol = CSByte(zacs(ZACLIST.SelectedIndices(0)))
                BEST_LIB.Funzioni.ProjMan.save_zac(ss_tzac)
            Next
        End If
    End Sub

 
    Private Sub ZACLIST_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZACLIST.SelectedIndexChanged
        If ZACLIST.SelectedIndices.Count = 0 Then
            MUSIC_GRP.Enabled = False
        ElseIf ZACLIST.SelectedIndices.Count > 0 Then
            MUSIC_GRP.Enabled = True
            MUTE_MUSIC.Checked = False
            ' The stored volume goes to the numeric box first. Its ValueChanged handler then moves
            ' the slider to match.
            MUSIC_NUM.Value = zacs(ZACLIST.SelectedIndices(0))
            If MUSIC_NUM.Value = -72 Then
                MUTE_MUSIC.Checked = True

            End If
            currentZAC = ZACLIST.SelectedIndices(0)
        End If
    End Sub

    Private Sub VOL_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MUSIC_VOL.ValueChanged
        MUSIC_NUM.Value = musVECT(MUSIC_VOL.Value)
        If MUSIC_NUM.Value = -72 Then
            MUTE_MUSIC.Checked = True
        End If
        ObjManager.update_save_button()
    End Sub

    Private Sub NUM_VOL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MUSIC_NUM.ValueChanged
        ' Snaps the slider to a table step. With the slider at index 3 (-16) and a typed -10, the
        ' upward scan stops at index 4 (-8). With the slider at index 4 and a typed -20, the
        ' downward scan stops at index 2 (-24).
        If MUSIC_NUM.Value > musVECT(MUSIC_VOL.Value) Then
            For i As Integer = 0 To musVECT.Length - 1
                If musVECT(i) >= MUSIC_NUM.Value Then
                    MUSIC_VOL.Value = i
                    Exit For
                End If

            Next

        ElseIf MUSIC_NUM.Value < musVECT(MUSIC_VOL.Value) Then
            For i As Integer = 0 To musVECT.Length - 1
                If musVECT(musVECT.Length - 1 - i) <= MUSIC_NUM.Value Then
                    MUSIC_VOL.Value = musVECT.Length - 1 - i
                    Exit For
                End If

            Next
        End If
        ' Replaces the selected row's volume. With no selection, SelectedIndices(0) throws and the
        ' exception is swallowed, so nothing is stored.
        Try
            zacs.RemoveAt(ZACLIST.SelectedIndices(0))
            zacs.Insert(ZACLIST.SelectedIndices(0), MUSIC_NUM.Value)
        Catch ex As Exception

        End Try
        ObjManager.update_save_button()
    End Sub

    Private Sub MUTE_MUSIC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MUTE_MUSIC.CheckedChanged
        If MUTE_MUSIC.Checked Then
            MUSIC_NUM.Value = -72
            MUSIC_VOL.Enabled = False
            MUSIC_NUM.Enabled = False
            MUTE_LAB.Visible = True
            MUSIC_NUM.Visible = False
        Else
            ' Unmuting with the slider still at index 0 would give -72 again, so the slider moves
            ' to index 1 (-32) when the same row is still current.
            If MUSIC_VOL.Value = 0 And currentZAC = ZACLIST.SelectedIndices(0) Then
                MUSIC_VOL.Value = 1
            End If
            MUSIC_NUM.Value = musVECT(MUSIC_VOL.Value)
            MUSIC_NUM.Visible = True
            MUSIC_VOL.Enabled = True
            MUSIC_NUM.Enabled = True
            MUTE_LAB.Visible = False
        End If
    End Sub

    Private Sub APPLY_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        saveconf()
    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        saveconf()
        ' Setting DialogResult closes a form shown with ShowDialog and reports OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub musicCONF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CANC_BUT.Text = BEST_LIB.Funzioni.GetMess(25)
        MUSIC_GRP.Text = BEST_LIB.Funzioni.GetMess(43)
        Label1.Text = BEST_LIB.Funzioni.GetMess(194)
        MUTE_LAB.Text = BEST_LIB.Funzioni.GetMess(298)
        MUTE_MUSIC.Text = BEST_LIB.Funzioni.GetMess(297)

        Me.Text = BEST_LIB.Funzioni.GetMess(45)

        populateZACLIST()
    End Sub
End Class
