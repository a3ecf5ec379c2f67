Imports BEST_LIB
Partial Public Class GRP_SEL
    'inserimento nuovo gruppo
    Private Sub new_group()
        'Crea nuovo form
        Dim grp As Best_Lib.grp.tGRP = Nothing
        Dim F As New GRP_CFG(New BEST_LIB.grp.tGRP)

        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            grp = F.returnGRP
            Funzioni.ProjMan.update_user_group_proj(grp)
        End If

        'riempie la lista
        populate_list_view()

    End Sub
    'cancella il gruppo senza chiedere se rimuovere utenti associati
    Private Sub del_group()
        If GRP_LSTW.SelectedItems.Count = 0 Then Exit Sub
        If Not Funzioni.ProjMan.delete_user_group(GRP_LSTW.SelectedItems(0).Tag.ToString) Then
            'se ha cancellato tutti i gruppi chiudi (non è possibile ad oggi in quanto il "nessuno" è virtuale
            GRP_LSTW.Items.Clear()
        End If

        Dim lst As ListView = GRP_LSTW

        lst.Items.Remove(lst.SelectedItems(0))
        'se ci sono elementi attivali altriemnti no devono esserte
        If lst.Items.Count > 0 Then
            ' Selecting the first item raises SelectedIndexChanged, which enables the buttons and
            ' reloads meGRP.
            lst.Items.Item(0).Selected = True
        End If

    End Sub
End Class
