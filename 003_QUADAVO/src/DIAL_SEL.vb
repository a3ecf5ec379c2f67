' Lets the user pick, add, edit and delete the project's used entries, listed by id. Selecting an
' entry fills meENTRY and shows its id and destination. The new and edit buttons open a DIAL_CFG
' dialog. On OK, the result is assigned back to the project manager, and the save button is
' refreshed if anything changed. Every action ends by rebuilding the list.
Imports BEST_LIB
Imports BEST_LIB.sel

Public Class DIAL_SEL

    ''' <summary>
    ''' Set only by sel_sel. edit_entry and del_entry act on it, so they depend on their buttons
    ''' staying disabled until something is selected.
    ''' </summary>
    Dim meENTRY As tDABENTRY

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        populate_list()
        ' Nothing is selected yet, so edit and delete start disabled.
        sel_sel()
    End Sub

    Sub populate_list()
        SEL_LST.Items.Clear()

        ' Only entries flagged isUsed are listed, and only as their id string, so a selection has
        ' to be looked up again by id.
        For Each entry As tDABENTRY In Funzioni.ProjMan.dab_entries
            If entry.isUsed Then
                SEL_LST.Items.Add(entry.id)
            End If
        Next
    End Sub

    Private Sub sel_sel() Handles SEL_LST.Click, SEL_LST.SelectedIndexChanged

        If SEL_LST.SelectedIndex > -1 Then
            SEL_ID.Text = ""
            DEST_TEXT.Text = ""

            meENTRY = Funzioni.ProjMan.get_dab_entry(SEL_LST.SelectedItem.ToString)
            SEL_ID.Text = meENTRY.id
            DEST_TEXT.Text = meENTRY.dest

            ' An entry whose destination contains "GL:" can be viewed but not edited or deleted.
            If DEST_TEXT.Text.Contains("GL:") Then
                EDIT_BUT.Enabled = False
                DEL_BUT.Enabled = False
            Else
                EDIT_BUT.Enabled = True
                DEL_BUT.Enabled = True
            End If
        Else
            ' With no selection, both buttons are disabled so meENTRY is never used stale or
            ' unset.
            SEL_LST.ClearSelected()
            EDIT_BUT.Enabled = False
            DEL_BUT.Enabled = False
        End If

    End Sub

    Private Sub close_sel() Handles DIAL_DATA_OK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub new_entry() Handles NEW_BUT.Click
        Dim config As DIAL_CFG

        Dim entry As New tDABENTRY

        ' With no valid id left, a warning is shown and no entry is created.
        If Funzioni.ProjMan.valid_dab_id.Count = 0 Then
            MsgBox(Funzioni.GetMess(113), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' A new entry starts with the first valid id.
        entry.init(Funzioni.ProjMan.valid_dab_id(0))

        config = New DIAL_CFG(entry)

        If config.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If entry.Equals(config.getResult) = False Then
                'ho fatto delle modifiche
                ObjManager.update_save_button()
            End If
            ' If the id was changed in the dialog, for example from the first valid id to another,
            ' the entry under the original id is cleared before the result is assigned.
            If entry.id <> config.getResult.id Then
                Funzioni.ProjMan.clear_dab_entry(entry)
            End If
            Funzioni.ProjMan.dab_entry = config.getResult
        End If

        config.Dispose()

        populate_list()

    End Sub

    Private Sub edit_entry() Handles EDIT_BUT.Click
        Dim config As DIAL_CFG

        config = New DIAL_CFG(meENTRY)

        If config.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If meENTRY.Equals(config.getResult) = False Then
                'ho fatto delle modifiche
                ObjManager.update_save_button()
            End If
            If meENTRY.id <> config.getResult.id Then
                Funzioni.ProjMan.clear_dab_entry(meENTRY)
            End If
            Funzioni.ProjMan.dab_entry = config.getResult
        End If

        config.Dispose()

        populate_list()
    End Sub

    Private Sub del_entry() Handles DEL_BUT.Click
        ' Asks for confirmation with the shown id. The list is rebuilt whether or not the user
        ' confirms.
        If MsgBox(String.Format(GetMess(110), SEL_ID.Text), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Funzioni.ProjMan.clear_dab_entry(meENTRY)
        End If
        populate_list()
    End Sub

End Class
