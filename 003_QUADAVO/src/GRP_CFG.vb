' Provides a dialog for editing one group and its members. The constructor stores the group and
' shows its id and name. It then builds the zone tree and the list of other groups, and only after
' both exist does check_destinations tick the current members. OK runs save_state, which rebuilds
' the members from the checked tree leaves and validates them. The caller then reads the edited
' group through returnGRP.
Imports BEST_LIB
Imports BEST_LIB.Funzioni
Imports BEST_LIB.Strutture

Public Class GRP_CFG

    Private meGRP As grp.tGRP

    Public Sub New(ByVal grpCFG As grp.tGRP)


        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.meGRP = grpCFG
        GRP_ID.Text = meGRP.fakebus
        GRP_NAME.Text = meGRP.name
        populate_tree()
        populate_groups()
        check_destinations()
    End Sub

    Public Function returnGRP()
        Return meGRP
    End Function

    Public Sub populate_groups()
        groupLIST.Items.Clear()
        For Each elem In Funzioni.ProjMan.user_groups
            If Me.meGRP.fakebus <> elem.fakebus Then
                groupLIST.Items.Add(elem.name)
            End If
        Next
    End Sub


    Public Sub populate_tree()
        zoneTREE.Nodes.Clear()
        'Aggiunge SLU
        zoneTREE.Nodes.Add("SLU", labelSLU)
        'Aggiunge ECU
        For x = 0 To ProjMan.ecu_count - 1
            ' ECU node keys start at 2, so an ecu_count of 2 gives the nodes ECU_2 and ECU_3.
            zoneTREE.Nodes.Add("ECU_" & x + 2, labelECU & "_" & (x + 2))
        Next
        'ciclo su user_zones e lo aggiungo al nodo giusto
        Dim appZ As List(Of BusItem) = ProjMan.all_busitem_zacs

        For x = 0 To appZ.Count - 1
            Dim matricola_sg As Integer
            ' Each key needs at least two colon-separated fields. A second field of "1" puts the
            ' zone under SLU, while a key like "z:3" goes under the ECU_3 node.
            If appZ.Item(x).key.Split(":")(1) = "1" Then
                zoneTREE.Nodes("SLU").Nodes.Add(appZ.Item(x).key, appZ.Item(x).description)
            Else
                matricola_sg = appZ.Item(x).key.Split(":")(1)
                zoneTREE.Nodes("ECU_" & matricola_sg).Nodes.Add(appZ.Item(x).key, appZ.Item(x).description)
            End If

        Next
    End Sub


    Public Sub check_destinations()
        For Each line In Me.meGRP.members
            For Each elem As Windows.Forms.TreeNode In zoneTREE.Nodes
                ' Members are matched against tree node keys and also against group names in the
                ' list.
                If elem.Nodes.ContainsKey(line) = True Then
                    elem.Nodes(line).Checked = True
                    elem.Expand()
                End If
            Next
            If groupLIST.Items.Contains(line) = True Then
                groupLIST.SetItemChecked(groupLIST.Items.IndexOf(line), True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Setting a child's Checked raises AfterCheck again, so a check cascades down the whole
    ''' subtree.
    ''' </summary>
    Private Sub zoneTREE_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles zoneTREE.AfterCheck
        Dim appNode As TreeNode = e.Node
        If appNode Is Nothing Then
            Exit Sub
        End If

        For Each node As TreeNode In appNode.Nodes
            node.Checked = appNode.Checked
        Next
    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        save_state()
    End Sub

    Public Sub save_state()
        If GRP_NAME.Text = "vvf" Or GRP_NAME.Text = "talk_to_all" Then
            MsgBox(GetMess(418), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Members are cleared before validation, so a rejected save still leaves meGRP holding
        ' only the checked tree leaves; the group list ticks are not read.
        meGRP.clear_members()
        For Each eLine As TreeNode In zoneTREE.Nodes
            For Each sLeaf As TreeNode In eLine.Nodes
                If sLeaf.Checked = True Then
                    meGRP.member = sLeaf.Name
                End If
            Next
        Next
        ' DialogResult is set to OK only when there is at least one member and a non-empty name.
        If meGRP.members.Count > 0 Then
            If GRP_NAME.Text <> "" Then
                meGRP.name = GRP_NAME.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MsgBox(GetMess(444), MsgBoxStyle.Critical)
            End If
        Else
            MsgBox(GetMess(94), MsgBoxStyle.Critical)

        End If
    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
