Imports BEST_LIB.grp
Imports BEST_LIB.Funzioni

Partial Public Class GRP_SEL

    Private meGRP As tGRP

    Sub New()
        ' La chiamata a InitializeComponent è richiesta da Progettazione Windows Form.
        InitializeComponent()
        EDIT_GRP_BUT.Enabled = False
        DEL_GRP_BUT.Enabled = False

        'add an image list for the grouplistview
        GRP_LSTW.LargeImageList = imgLST

        're-populate the listview...
        populate_list_view()

        ' Aggiungi le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        imgLST.Images.Add(My.Resources.btnGRP)

        AddHandler DEL_GRP_BUT.Click, AddressOf del_group
        AddHandler NEW_GRP_BUT.Click, AddressOf new_group
    End Sub

    Sub populate_list_view()
        ' Cleared because this runs again after every edit.
        GRP_LSTW.Items.Clear()
        ' Sorting works on this copy, so ProjMan.user_groups keeps its own order.
        Dim gl As New List(Of tGRP)
        For Each g As tGRP In ProjMan.user_groups
            gl.Add(g)
        Next

        'sort in case of rename
        gl.Sort(Function(x, y) x.name.CompareTo(y.name))

        For Each g As tGRP In gl
            ' Image index 0 is the btnGRP image added in the constructor, so it must stay first in
            ' imgLST.
            Dim item As New ListViewItem(g.name, 0)
            ' Tag holds fakebus, the key that get_user_group looks up on selection and edit; the
            ' name is only display text.
            item.Tag = g.fakebus
            GRP_LSTW.Items.Add(item)
        Next
    End Sub

    Private Sub GRP_LSTW_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRP_LSTW.DoubleClick

    End Sub

    Private Sub get_selected_group() Handles GRP_LSTW.SelectedIndexChanged
        If GRP_LSTW.SelectedItems.Count > 0 Then
            EDIT_GRP_BUT.Enabled = True
            DEL_GRP_BUT.Enabled = True
            meGRP = Nothing
            meGRP = ProjMan.get_user_group(GRP_LSTW.SelectedItems(0).Tag.ToString)
        Else
            EDIT_GRP_BUT.Enabled = False
            DEL_GRP_BUT.Enabled = False
            meGRP = Nothing
        End If
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_BUT.Click
        Me.DialogResult = DialogResult.OK 'così chiude e rende valore OK...
        ObjManager.update_save_button() 'update save button
    End Sub

    Private Sub edit_group() Handles EDIT_GRP_BUT.Click, GRP_LSTW.DoubleClick
        'open the group config form
        Dim newgrp As New tGRP
        If GRP_LSTW.SelectedItems.Count = 0 Then Exit Sub
        newgrp = ProjMan.get_user_group(GRP_LSTW.SelectedItems(0).Tag.ToString)
        Dim GRPCFG As GRP_CFG = New GRP_CFG(newgrp)
        If GRPCFG.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The comparison has to run before newgrp is replaced on the next line, otherwise both
            ' sides are the same group and the save button would never be flagged.
            If Not newgrp.Equals(GRPCFG.returnGRP) Then ObjManager.update_save_button()
            newgrp = GRPCFG.returnGRP()
            ProjMan.update_user_group_proj(newgrp)
        End If
        populate_list_view()
    End Sub

End Class
