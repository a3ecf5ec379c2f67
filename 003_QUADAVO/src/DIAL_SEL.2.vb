' Lists the DAB entries that ProjMan marks as used and lets the user add, edit or delete them.
' Choosing an item loads that entry into meENTRY and shows its id and destination. Entries whose
' destination contains "GL:" keep edit and delete disabled. Add and edit open DIAL_CFG and store
' its result back through ProjMan.dab_entry, and the list is rebuilt after every action.
Imports BEST_LIB
Imports BEST_LIB.sel

Public Class DIAL_SEL
    ''' <summary>
    ''' Entry loaded by the last selection. Edit and delete act on it, so they depend on those
    ''' buttons being enabled only after a selection.
    ''' </summary>
    Private meENTRY As tDABENTRY

    'costruttore
    Sub New()
        InitializeComponent()
        populate_list()
        ' Nothing is selected yet, so edit and delete start disabled.
        sel_sel()
    End Sub

    Sub populate_list()
        Dim ent As tDABENTRY
        SEL_LST.Items.Clear()
        For Each ent In Funzioni.ProjMan.dab_entries
            ' Items are the ids only, and sel_sel turns the selected text back into an integer to
            ' look the entry up again.
            If ent.isUsed = True Then SEL_LST.Items.Add(ent.id)
        Next
    End Sub

    Private Sub sel_sel() Handles SEL_LST.Click, SEL_LST.SelectedIndexChanged
        If SEL_LST.SelectedIndex > -1 Then
            SEL_ID.Text = ""
            DEST_TEXT.Text = ""

            meENTRY = Funzioni.ProjMan.get_dab_entry(CInt(SEL_LST.SelectedItem.ToString))

            SEL_ID.Text = meENTRY.id
            DEST_TEXT.Text = meENTRY.dest
            ' A destination containing "GL:" locks the entry against edit and delete.
            If DEST_TEXT.Text.Contains("GL:") Then
                EDIT_BUT.Enabled = False
                DEL_BUT.Enabled = False
            Else
                EDIT_BUT.Enabled = True
                DEL_BUT.Enabled = True
            End If
        Else
            SEL_LST.ClearSelected()
            EDIT_BUT.Enabled = False
            DEL_BUT.Enabled = False
        End If
    End Sub

    Private Sub close_sel() Handles DIAL_DATA_OK.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub new_entry() Handles NEW_BUT.Click
        Dim dlg As DIAL_CFG
        Dim ENT As New tDABENTRY

        'se non ci sono posizioni libere esci
        If Funzioni.ProjMan.valid_dab_id.Count = 0 Then
            MsgBox(Funzioni.GetMess(113), MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The new entry takes the first id in valid_dab_id, which is known to be non-empty from
        ' the check above.
        ENT.init(Funzioni.ProjMan.valid_dab_id(0))

        dlg = New DIAL_CFG(ENT)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A changed result lights the save button before it is stored.
            If ENT.Equals(dlg.getResult) = False Then Globals.ObjManager.update_save_button()
            If ENT.id <> dlg.getResult.id Then
                'se si è cambiato l'indirizzo della chiamata , pulisci la vecchia posizione , poichè è diversa
                Funzioni.ProjMan.clear_dab_entry(ENT)
            End If
            Funzioni.ProjMan.dab_entry = dlg.getResult
        End If
        dlg.Dispose()
        populate_list()
    End Sub

    Private Sub edit_entry() Handles EDIT_BUT.Click
        Dim dlg As DIAL_CFG

        dlg = New DIAL_CFG(meENTRY)
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            If meENTRY.Equals(dlg.getResult) = False Then Globals.ObjManager.update_save_button()
            If meENTRY.id <> dlg.getResult.id Then
                'se si è cambiato l'indirizzo della chiamata , pulisci la vecchia posizione , poichè è diversa
                Funzioni.ProjMan.clear_dab_entry(meENTRY)
            End If
            Funzioni.ProjMan.dab_entry = dlg.getResult
        End If
        dlg.Dispose()

        populate_list()
    End Sub

    Private Sub del_entry() Handles DEL_BUT.Click
        ' Message 110 is formatted with the shown id, and only a Yes answer clears the entry.
        If MsgBox(String.Format(Funzioni.GetMess(110), SEL_ID.Text), MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Funzioni.ProjMan.clear_dab_entry(meENTRY)
        End If

        ' The list is rebuilt whatever the answer, so it always matches ProjMan.
        populate_list()
    End Sub
End Class
