''' <summary>
''' Sets one music volume for music-enabled zones, keeping a slider, a number box and a mute box in
''' step. populateZACLIST keeps each list row's bus in hashzac and its volume in zacs at the same
''' index; the control events edit the entry for the first selected row. saveconf writes it back
''' through ProjMan, and only OK saves before closing. Throughout, -72 means muted.
''' </summary>
Public Class musicCONF

    Private hashzac As New Hashtable
    Private zacs As New List(Of Integer)


    Structure envol
        Dim en As Boolean
        Dim vol As Integer
    End Structure

    ''' <summary>
    ''' Slider positions index this table, so MUSIC_VOL must range 0 to 14; position 0 gives -72
    ''' (muted) and position 12 gives 0.
    ''' </summary>
    Private musVECT() As SByte = {-72, -32, -24, -16, -8, -7, -6, -5, -4, -3, -2, -1, 0, 2, 4}
    Private currentZAC As Integer = -2
    Public Sub New()

        InitializeComponent()
    End Sub


    Sub populateZACLIST()
        hashzac = New Hashtable
        ZACLIST.Items.Clear()
        For Each zz As BEST_LIB.zac.tZAC In BEST_LIB.Funzioni.ProjMan.all_zacs
            If zz.music = False Then
                Continue For
            End If
            ZACLIST.Items.Add(zz.name)
            ' The key is the row index just added, so skipped zones leave no gap between keys and
            ' rows.
            hashzac.Add(ZACLIST.Items.Count - 1, zz.bus)
            zacs.Add(zz.music_vol)

        Next
        ZACLIST.Update()

    End Sub
    Sub saveconf()

        If ZACLIST.SelectedIndices.Count = 0 Then Exit Sub

        For Each i As Integer In ZACLIST.SelectedIndices

            Dim tmpzac As BEST_LIB.zac.tZAC = BEST_LIB.Funzioni.ProjMan.get_zac(hashzac(i))
            ' Every selected zone receives the value held for the first selected row, not its own.
            tmpzac.music_vol = zacs(ZACLIST.SelectedIndices.Item(0))
            BEST_LIB.Funzioni.ProjMan.save_zac(tmpzac)

        Next

    End Sub

    Private Sub ZACLIST_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ZACLIST.SelectedIndexChanged

        If ZACLIST.SelectedIndices.Count = 0 Then
            MUSIC_GRP.Enabled = False


        ElseIf ZACLIST.SelectedIndices.Count > 0 Then
            MUSIC_GRP.Enabled = True
            MUTE_MUSIC.Checked = False
            MUSIC_NUM.Value = zacs(ZACLIST.SelectedIndices.Item(0))
            If MUSIC_NUM.Value = -72 Then MUTE_MUSIC.Checked = True
            currentZAC = ZACLIST.SelectedIndices.Item(0)
        End If
    End Sub


    Private Sub VOL_Scroll(sender As Object, e As EventArgs) Handles MUSIC_VOL.ValueChanged

        ' Setting MUSIC_NUM raises NUM_VOL_ValueChanged, which finds the slider already matching
        ' and stores the value.
        MUSIC_NUM.Value = musVECT(MUSIC_VOL.Value)
        If MUSIC_NUM.Value = -72 Then MUTE_MUSIC.Checked = True

    End Sub
    Private Sub NUM_VOL_ValueChanged(sender As Object, e As EventArgs) Handles MUSIC_NUM.ValueChanged
        If MUTE_MUSIC.Checked = True Then Exit Sub
        ' Snaps the slider to the table: upward takes the first entry at or above, e.g. -10 from
        ' position 0 gives position 4 (-8); downward takes the last entry at or below, e.g. 1 from
        ' position 13 gives 12 (0).
        If MUSIC_NUM.Value > musVECT(MUSIC_VOL.Value) Then
            For u As Integer = 0 To musVECT.Length - 1
                If musVECT(u) >= MUSIC_NUM.Value Then
                    MUSIC_VOL.Value = u
                    Exit For
                End If
            Next
        ElseIf MUSIC_NUM.Value < musVECT(MUSIC_VOL.Value) Then
            For u As Integer = 0 To musVECT.Length - 1
                If musVECT(musVECT.Length - 1 - u) <= MUSIC_NUM.Value Then
                    MUSIC_VOL.Value = (musVECT.Length - 1 - u)
                    Exit For
                End If
            Next

        End If
        Try

            ' With no selection Item(0) throws and the empty Catch leaves zacs unchanged.
            zacs.RemoveAt(ZACLIST.SelectedIndices.Item(0))
            zacs.Insert(ZACLIST.SelectedIndices.Item(0), System.Convert.ToInt32(MUSIC_NUM.Value))


        Catch ex As Exception


        End Try


    End Sub
    Private Sub MUTE_MUSIC_CheckedChanged(sender As Object, e As EventArgs) Handles MUTE_MUSIC.CheckedChanged

        If MUTE_MUSIC.Checked Then
            MUSIC_NUM.Value = -72
            If ZACLIST.SelectedIndices.Count > 0 Then zacs(ZACLIST.SelectedIndices.Item(0)) = -72
            MUSIC_VOL.Enabled = False
            MUSIC_NUM.Enabled = False
            MUTE_LAB.Visible = True
            MUSIC_NUM.Visible = False


        Else

            ' currentZAC starts at -2, so this only fires after a row was selected; it then moves
            ' the slider to -32 so unmuting does not return to -72.
            If MUSIC_VOL.Value = 0 And currentZAC = ZACLIST.SelectedIndices.Item(0) Then MUSIC_VOL.Value = 1


            MUSIC_NUM.Value = musVECT(MUSIC_VOL.Value)
            MUSIC_NUM.Visible = True
            MUSIC_VOL.Enabled = True
            MUSIC_NUM.Enabled = True
            MUTE_LAB.Visible = False

        End If

    End Sub

    Private Sub APPLY_BUT_Click(sender As System.Object, e As System.EventArgs)
        Me.saveconf()
    End Sub


    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        Me.saveconf()
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub CANC_BUT_Click(sender As System.Object, e As System.EventArgs) Handles CANC_BUT.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub musicCONF_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.CANC_BUT.Text = BEST_LIB.Funzioni.GetMess(25)
        Me.MUSIC_GRP.Text = BEST_LIB.Funzioni.GetMess(43)
        Me.Label1.Text = BEST_LIB.Funzioni.GetMess(194)
        Me.MUTE_LAB.Text = BEST_LIB.Funzioni.GetMess(298)
        Me.MUTE_MUSIC.Text = BEST_LIB.Funzioni.GetMess(297)
        Me.Text = BEST_LIB.Funzioni.GetMess(45)
        populateZACLIST()
        ' Syncs the slider once at load; no row is selected yet, so the store into zacs is skipped
        ' by the Catch.
        NUM_VOL_ValueChanged(Nothing, Nothing)
    End Sub

End Class
