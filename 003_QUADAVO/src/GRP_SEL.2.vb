Imports BEST_LIB
Public Class GRP_SEL
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Edit and delete stay disabled until get_selected_group sees a selection.
        EDIT_GRP_BUT.Enabled = False
        DEL_GRP_BUT.Enabled = False
        ' Aggiungere il codice di inizializzazione dopo la chiamata InitializeComponent().
        GRP_LSTW.LargeImageList = imgLST
        populate_list_view()
        ' Every item uses image index 0, so this icon must stay the first image in imgLST.
        imgLST.Images.Add(My.Resources.btnGRP)
    End Sub


    'riempie la listview in base al progetto cui appartengono
    Public Sub populate_list_view()

        Dim grp As Best_lib.grp.tGRP
        Dim listItm As ListViewItem
        Dim tot_gruppi() As Best_Lib.grp.tGRP

        With GRP_LSTW
            ' Clear first so repeated calls after each edit do not duplicate items.
            .Items.Clear()
            'carica tutti i gruppi di utente dei progetti
            tot_gruppi = Funzioni.ProjMan.user_groups

            For Each grp In tot_gruppi

                listItm = New ListViewItem(grp.name, 0)
                ' The Tag holds the group's fakebus value, which is the key passed to
                ' get_user_group and delete_user_group.
                listItm.Tag = grp.fakebus
                GRP_LSTW.Items.Add(listItm)

            Next
        End With


    End Sub


    Private Sub GRP_LSTW_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRP_LSTW.DoubleClick

    End Sub
    Dim meGRP As Best_Lib.grp.tGRP
    Private Sub get_selected_group() Handles GRP_LSTW.SelectedIndexChanged
        'Prendo il gruppo selezionato
        If GRP_LSTW.SelectedItems.Count > 0 Then
            EDIT_GRP_BUT.Enabled = True
            DEL_GRP_BUT.Enabled = True
            meGRP = Nothing
            meGRP = Funzioni.ProjMan.get_user_group(GRP_LSTW.SelectedItems(0).Tag.ToString)
        Else
            EDIT_GRP_BUT.Enabled = False
            DEL_GRP_BUT.Enabled = False
            meGRP = Nothing
        End If
    End Sub


    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub


    Private Sub edit_group() Handles EDIT_GRP_BUT.Click, GRP_LSTW.DoubleClick
        Dim grp As Best_Lib.grp.tGRP = Nothing

        If GRP_LSTW.SelectedItems.Count = 0 Then Exit Sub

        grp = Funzioni.ProjMan.get_user_group(GRP_LSTW.SelectedItems(0).Tag.ToString)

        'apre la maschera di configurazione di gruppo
        Dim f As New GRP_CFG(grp)

        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The comparison must run before grp is replaced, and the save button is flagged only
            ' when the returned group differs.
            If Not grp.Equals(f.returnGRP()) Then 'se ci sono cambiamenti
                ObjManager.update_save_button()
            End If

            grp = f.returnGRP()

            ' The same call stores both new and edited groups.
            Funzioni.ProjMan.update_user_group_proj(grp)

        End If

        populate_list_view()

    End Sub

    'inserimento nuovo gruppo
    Private Sub new_group() Handles NEW_GRP_BUT.Click
        'Crea nuovo form
        Dim grp As Best_Lib.grp.tGRP = Nothing
        Dim F As New GRP_CFG

        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            grp = F.returnGRP
            Funzioni.ProjMan.update_user_group_proj(grp)
        End If

        'riempie la lista
        populate_list_view()

    End Sub
    'cancella il gruppo senza chiedere se rimuovere utenti associati
    Private Sub del_group() Handles DEL_GRP_BUT.Click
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
