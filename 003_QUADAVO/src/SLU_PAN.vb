Imports BEST_LIB

Public Class SLU_PAN

    Private meSLU As slu.tSLU
    Private myCFGSLU As SLU_CONFIG
    Private aggiungi_zac As Boolean
    Private aggiungi_mml As Boolean

    Private mouseOFFSET As Point


#Region "popolamento della SLU"

    Public Sub New(sluCFG As slu.tSLU)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        aggiungi_zac = False
        aggiungi_mml = False

        meSLU = sluCFG

        slotMOD.Text = Funzioni.GetMess(Cod_Mss.MODIFICA)
        slotDEL.Text = Funzioni.GetMess(Cod_Mss.CANCELLA)
        slotZACA.Text = Funzioni.labelZACA
        slotZACAB.Text = Funzioni.labelZACAB
        slotMML.Text = Funzioni.labelMML
        slotMIU.Text = Funzioni.labelMIU

        updatePAN()
    End Sub
    Public Function setCONFIG() As DialogResult
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_slu_proj(meSLU)

        myCFGSLU = New SLU_CONFIG(meSLU)
        myCFGSLU.ShowDialog()
        Dim dlgres As DialogResult = myCFGSLU.DialogResult
        If dlgres = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(meSLU, myCFGSLU.getSLU) Then

                Globals.ObjManager.update_save_button()

            End If

            meSLU = myCFGSLU.getSLU

        End If
        myCFGSLU.Dispose()

        updatePAN()
        Return dlgres
    End Function
    Public Sub populate_slot()

        ' Indexed by the slot number taken from the card's bus (2 to 7 on the SLU).
        Dim elemSLOT(9) As String
        Dim tipoSLOT As String
        Dim elemMVL(9) As String

        For Each obje As Object In meSLU.slot.Values

            If TypeOf obje Is zac.tZAC Then

                Dim zacOOBJ As zac.tZAC = CType(obje, zac.tZAC)
                Dim id_zac As Integer = CInt(zacOOBJ.bus.Split(":")(2))

                If zacOOBJ.tipo_zac = "AB" Then
                    elemSLOT(id_zac) = "ZAB"
                    elemMVL(id_zac) = ""
                ElseIf zacOOBJ.tipo_zac = "A" Then
                    elemSLOT(id_zac) = "Z"
                    elemMVL(id_zac) = ""
                End If

            ElseIf TypeOf obje Is sac.tSAC Then
                Dim sacOOBJ As sac.tSAC = CType(obje, sac.tSAC)
                Dim id_sac As Integer = CInt(sacOOBJ.fakeBus.Split(":")(2))

                elemSLOT(id_sac) = "S"
                elemMVL(id_sac) = ""

            ElseIf TypeOf obje Is mml.tMML Then
                Dim mmlOBJ As mml.tMML = CType(obje, mml.tMML)
                Dim id_mml As Integer = CInt(mmlOBJ.fakeBus.Split(":")(2))

                elemSLOT(id_mml) = "M"
                If mmlOBJ.en_mvl = True Then elemMVL(id_mml) = "MV"

            ElseIf TypeOf obje Is miu.tMIU Then
                Dim miuOOBJ As miu.tMIU = CType(obje, miu.tMIU)
                Dim id_miu As Integer = CInt(miuOOBJ.bus.Split(":")(2))

                elemSLOT(id_miu) = "MIU"
                elemMVL(id_miu) = ""
            End If
        Next


        For Each ctl As Panel In Me.Controls.OfType(Of Panel)
            If Not ctl.Name.StartsWith("SLOT") And Not ctl.Name.StartsWith("MVL") Then Continue For
            tipoSLOT = ctl.Name.Split("_")(0)
            Dim id_slot As Integer = CInt(ctl.Name.Split("_")(1))
            If tipoSLOT = "SLOT" Then
                ctl.BackgroundImage = selSLOTIMG(elemSLOT(id_slot))
                ctl.BackgroundImageLayout = ImageLayout.Stretch
            End If

            If tipoSLOT = "MVL" Then
                ctl.BackgroundImage = selSLOTIMG(elemMVL(id_slot))
                ctl.BackgroundImageLayout = ImageLayout.Stretch
                If elemMVL(id_slot) = "MV" Then ctl.Visible = True Else ctl.Visible = False
            End If

        Next

        ' As on the ECU: a slot is enabled only when the one to its left is occupied. The SLU has
        ' slots 2 to 7.
        For id As Integer = 3 To 7
            CType(Me.Controls(String.Format("SLOT_{0}", id)), Panel).Enabled = meSLU.slot.ContainsKey(id - 1)
        Next
    End Sub
    Public Function selSLOTIMG(imGSTR As String) As Image

        Select Case imGSTR
            Case "Z"
                Return My.Resources.ZAC
            Case "ZAB"
                Return My.Resources.ZAC_AB
            Case "S"
                Return My.Resources.SAC
            Case "M"
                Return My.Resources.MML
            Case "MV"
                Return My.Resources.MVL
            Case "MIU"
                Return My.Resources.MIU
            Case Else
                Return My.Resources.SLOT_VUOTO

        End Select
    End Function
    Public Sub updatePAN()

        populate_slot()
        populate_tree()

    End Sub

#End Region

#Region "treeview management"
    Private Sub SLU_DISP_LAB_DoubleClick(sender As Object, e As EventArgs) Handles SLU_DISP_LAB.DoubleClick

        Dim nodo_scel As TreeNode = SLU_DISP_LAB.SelectedNode
        If Not nodo_scel Is Nothing Then
            ' The root node name is "SLU", so Val yields 0 for it and nothing is opened.
            Dim i As Integer = Val(nodo_scel.Name)
            edit_slot(i)
        End If

    End Sub
    Public Sub populate_tree()

        'cancello il contenuto dell'albero
        SLU_DISP_LAB.Nodes.Clear()

        SLU_DISP_LAB.Nodes.Add("SLU", Funzioni.labelSLU)

        Dim cur_index As New Integer
        Dim cur_node As TreeNode

        ' Same assumption as ECU_PAN: the occupied slots are the contiguous keys from 2 up.
        For cur_index = 2 To meSLU.slot.Values.Count + 1

            cur_node = New TreeNode
            With cur_node

                .Name = cur_index.ToString

                If TypeOf meSLU.slot(cur_index) Is zac.tZAC Then
                    .Text = CType(meSLU.slot(cur_index), zac.tZAC).name

                ElseIf TypeOf meSLU.slot(cur_index) Is sac.tSAC Then
                    .Text = CType(meSLU.slot(cur_index), sac.tSAC).name

                ElseIf TypeOf meSLU.slot(cur_index) Is mml.tMML Then
                    .Text = CType(meSLU.slot(cur_index), mml.tMML).name

                ElseIf TypeOf meSLU.slot(cur_index) Is miu.tMIU Then
                    .Text = CType(meSLU.slot(cur_index), miu.tMIU).name

                Else
                    .Text = GetMess(Cod_Mss.SLOT_VUOTO)

                End If

                SLU_DISP_LAB.Nodes(0).Nodes.Add(cur_node)
                SLU_DISP_LAB.Nodes(0).Expand()

            End With

        Next

    End Sub

#End Region

#Region "configurazione degli slot"

    Private Sub SLOT_DoubleClick(sender As Object, e As EventArgs) Handles SLOT_7.DoubleClick, SLOT_6.DoubleClick, SLOT_5.DoubleClick _
                            , SLOT_4.DoubleClick, SLOT_3.DoubleClick, SLOT_2.DoubleClick

        Dim pan_source As Panel = CType(sender, Panel)
        Dim i As Integer = CInt(pan_source.Name.Split("_")(1))

        If meSLU.slot.ContainsKey(i) Then edit_slot(i)

    End Sub
    ''' <summary>
    ''' Opens the editor that fits the card in the slot; an empty slot opens nothing.
    ''' </summary>
    Private Sub edit_slot(i As Integer)
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_slu_proj(meSLU)

        If TypeOf meSLU.slot(i) Is zac.tZAC Then

            edit_zac(i, CType(meSLU.slot(i), zac.tZAC).tipo_zac = "AB")

        ElseIf TypeOf meSLU.slot(i) Is sac.tSAC Then
            edit_sac(i)
        ElseIf TypeOf meSLU.slot(i) Is mml.tMML Then
            edit_mml(i)
        ElseIf TypeOf meSLU.slot(i) Is miu.tMIU Then
            edit_miu(i)
        End If

    End Sub
    Public Sub edit_sac(slotINT As Integer)

        Dim res As DialogResult = sacCONFIG(slotINT)

        If res = Windows.Forms.DialogResult.OK Then
            ProjMan.update_slu_proj(meSLU)
        Else
            ProjMan.restore_slu_proj(meSLU)
        End If
        Globals.ObjManager.populate_tree()

    End Sub
    Public Sub edit_mml(slotINT As Integer)

        Dim res As DialogResult = mmlCONFIG(slotINT)

        If res = Windows.Forms.DialogResult.OK Then

            ProjMan.update_slu_proj(meSLU)

        Else

            ' A cancelled add drops the MML that slotMML_Click inserted; a cancelled edit restores
            ' the stored SLU.
            If aggiungi_mml Then
                meSLU.slot.Remove(slotINT)
                ProjMan.update_slu_proj(meSLU)
                updatePAN()
            Else
                ProjMan.restore_slu_proj(meSLU)
            End If

        End If
        Globals.ObjManager.populate_tree()

    End Sub
    Public Function sacCONFIG(ByVal slotINT) As System.Windows.Forms.DialogResult

        Dim cur_sac As sac.tSAC = CType(meSLU.slot(slotINT), sac.tSAC)
        Dim prev_zac As New zac.tZAC

        meSLU.GetPrevZAC(prev_zac, slotINT)

        Dim sacFRMM As New SAC_CONFIG(cur_sac, prev_zac)
        sacFRMM.ShowDialog()

        Dim res As DialogResult = sacFRMM.DialogResult

        If res = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(cur_sac, sacFRMM.getSAC) Then
                Globals.ObjManager.update_save_button()
            End If

            meSLU.slot.Remove(slotINT)
            meSLU.slot.Add(slotINT, sacFRMM.getSAC)

            ' The ZAC to the left is replaced only when the dialog changed its auto_vol.
            If Not sacFRMM.getZAC.auto_vol = prev_zac.auto_vol Then
                meSLU.slot.Remove(slotINT - 1)
                meSLU.slot.Add(slotINT - 1, sacFRMM.getZAC)
            End If

        End If

        sacFRMM.Dispose()
        updatePAN()

        Return res

    End Function

    Public Function mmlCONFIG(slotINT) As Windows.Forms.DialogResult

        Dim cur_mml As mml.tMML = CType(meSLU.slot(slotINT), mml.tMML)
        Dim prev_zac As New zac.tZAC

        meSLU.GetPrevZAC(prev_zac, slotINT)

        Dim mmlFRMM As New MML_CONFIG(cur_mml, prev_zac)
        mmlFRMM.ShowDialog()

        Dim res As DialogResult = mmlFRMM.DialogResult

        If res = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(cur_mml, mmlFRMM.getMML) Then
                Globals.ObjManager.update_save_button()
            End If

            meSLU.slot.Remove(slotINT)
            meSLU.slot.Add(slotINT, mmlFRMM.getMML)

            ' The ZAC to the left is replaced only when the dialog changed its en_mml.
            If mmlFRMM.getZAC.en_mml <> prev_zac.en_mml Then
                meSLU.slot.Remove(slotINT - 1)
                meSLU.slot.Add(slotINT - 1, mmlFRMM.getZAC)
            End If

        End If

        mmlFRMM.Dispose()
        updatePAN()

        Return res

    End Function

    Public Function zacCONFIG(slotINT As Integer _
                              , abilitazione As Boolean) As System.Windows.Forms.DialogResult


        Dim cur_zac As zac.tZAC = CType(meSLU.slot(slotINT), zac.tZAC)
        If abilitazione Then
            cur_zac.tipo_zac = "AB"
        Else
            cur_zac.tipo_zac = "A"
        End If

        ' Even slot: the ZAC dialog may offer the MML box, and the MML goes in the odd slot to its
        ' right.
        If slotINT Mod 2 = 0 Then
            cur_zac.abilita_box_mml = True
        Else
            cur_zac.abilita_box_mml = False
        End If

        Dim prev_sac As New sac.tSAC
        Dim pro_mml As New mml.tMML

        meSLU.GetNextMML(pro_mml, slotINT)


        Dim zacfrmm As New ZAC_CONFIG(cur_zac, prev_sac, pro_mml)
        zacfrmm.ShowDialog()

        Dim res As DialogResult = zacfrmm.DialogResult

        If res = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(cur_zac, zacfrmm.returnZac) Then
                Globals.ObjManager.update_save_button()
            End If

            meSLU.slot.Remove(slotINT)
            meSLU.slot.Add(slotINT, zacfrmm.returnZac)

            ' Switching the amplifier control on also switches the SLU's spare amplifier on.
            If (cur_zac.amp_ctrl = zacfrmm.returnZac.amp_ctrl) = False And zacfrmm.returnZac.amp_ctrl = True Then
                meSLU.hasBCK = zacfrmm.returnZac.amp_ctrl
            End If

            ' A SAC for the slot to the right comes back only when it has a name.
            If Not IsNothing(zacfrmm.returnSac.name) And Not zacfrmm.returnSac.name = "" Then
                If Not Object.Equals(zacfrmm.returnSac, prev_sac) Then
                    Globals.ObjManager.update_save_button()
                End If

                meSLU.slot.Remove(slotINT + 1)
                meSLU.slot.Add(slotINT + 1, zacfrmm.returnSac())
            End If

            ' Same MML cases as ECU_PAN; the SLU's last slot is 7, so "slotINT + 2 = 8" means the
            ' MML sits in the last slot.
            If zacfrmm.returnZac.en_mml = True And zacfrmm.returnMml.name = "" _
                                            And Not TypeOf meSLU.slot(slotINT + 1) Is zac.tZAC _
                                            And Not TypeOf meSLU.slot(slotINT + 1) Is mml.tMML Then

                Funzioni.addMML(slotINT + 1, meSLU.slot, meSLU.bus)
                Globals.ObjManager.update_save_button()

            ElseIf zacfrmm.returnZac.en_mml = True And zacfrmm.returnMml.name = "" _
               And TypeOf meSLU.slot(slotINT + 1) Is zac.tZAC Then

                MessageBox.Show(Funzioni.GetMess(Cod_Mss.ARMA_MML), _
                                Funzioni.GetMess(Cod_Mss.ERRORE), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                Dim zacfrmm_zac As zac.tZAC
                zacfrmm_zac = zacfrmm.returnZac
                zacfrmm_zac.en_mml = False
                meSLU.slot.Remove(slotINT)
                meSLU.slot.Add(slotINT, zacfrmm_zac)


            ElseIf zacfrmm.returnZac.en_mml = True And Not IsNothing(zacfrmm.returnMml.name) _
                                            And Not zacfrmm.returnMml.name = "" _
                                            And Not TypeOf meSLU.slot(slotINT + 1) Is zac.tZAC Then
                If Not Object.Equals(zacfrmm.returnMml, pro_mml) Then Globals.ObjManager.update_save_button()
                meSLU.slot.Remove(slotINT + 1)
                meSLU.slot.Add(slotINT + 1, zacfrmm.returnMml)

            ElseIf zacfrmm.returnZac.en_mml = True And Not IsNothing(zacfrmm.returnMml.name) _
                                            And Not zacfrmm.returnMml.name = "" _
                                            And TypeOf meSLU.slot(slotINT + 1) Is zac.tZAC Then
                MessageBox.Show(Funzioni.GetMess(Cod_Mss.ARMA_MML), _
                                Funzioni.GetMess(Cod_Mss.ERRORE), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                Dim zacfrmm_zac As zac.tZAC
                zacfrmm_zac = zacfrmm.returnZac
                zacfrmm_zac.en_mml = False
                meSLU.slot.Remove(slotINT)
                meSLU.slot.Add(slotINT, zacfrmm_zac)

            ElseIf zacfrmm.returnZac.en_mml = False And zacfrmm.returnZac.abilita_box_mml = True Then
                If TypeOf meSLU.slot(slotINT + 1) Is mml.tMML And slotINT + 2 = 8 Then
                    Funzioni.delSLOT(slotINT + 1, meSLU.slot)
                    Globals.ObjManager.update_save_button()

                ElseIf TypeOf meSLU.slot(slotINT + 1) Is mml.tMML And slotINT + 2 < 8 _
                                                    And Not TypeOf meSLU.slot(slotINT + 2) Is zac.tZAC Then
                    Funzioni.delSLOT(slotINT + 1, meSLU.slot)
                    Globals.ObjManager.update_save_button()

                ElseIf TypeOf meSLU.slot(slotINT + 1) Is mml.tMML And slotINT + 2 < 8 _
                                                    And TypeOf meSLU.slot(slotINT + 2) Is zac.tZAC Then
                    ' A ZAC two slots on keeps the MML in place, so en_mml is forced back on.
                    MessageBox.Show(Funzioni.GetMess(Cod_Mss.ARMA_SEM_MML), _
                                    Funzioni.GetMess(Cod_Mss.ERRORE_SEM_MML), _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    Dim zacfrmm_zac As zac.tZAC
                    zacfrmm_zac = zacfrmm.returnZac()
                    zacfrmm_zac.en_mml = True

                    meSLU.slot.Remove(slotINT)
                    meSLU.slot.Add(slotINT, zacfrmm_zac)
                End If


            End If

        End If

        zacfrmm.Dispose()
        updatePAN()

        Return res

    End Function
    Public Sub edit_zac(slotINT As Integer, abilitazione_seconda_linea As Boolean)

        Dim res As DialogResult = zacCONFIG(slotINT, abilitazione_seconda_linea)

        If res = Windows.Forms.DialogResult.OK Then

            ProjMan.update_slu_proj(meSLU)

        Else
            If aggiungi_zac Then
                meSLU.slot.Remove(slotINT)
                ProjMan.update_slu_proj(meSLU)
                ' zacCONFIG drew the panel with the new ZAC still in its slot.
                updatePAN()
            Else
                ProjMan.restore_slu_proj(meSLU)
            End If

        End If
        Globals.ObjManager.populate_tree()

    End Sub
    Public Sub edit_miu(slotINT As Integer)

        Dim res As DialogResult = miuCONFIG(slotINT)

        If res = Windows.Forms.DialogResult.OK Then
            ProjMan.update_slu_proj(meSLU)
        Else
            ProjMan.restore_slu_proj(meSLU)
        End If
        Globals.ObjManager.populate_tree()

    End Sub
    Public Function miuCONFIG(ByVal slotINT) As System.Windows.Forms.DialogResult

        Dim cur_miu As miu.tMIU = CType(meSLU.slot(slotINT), miu.tMIU)

        Dim miuFORM As New MIU_CONFIG(cur_miu)
        miuFORM.ShowDialog()

        Dim res As DialogResult = miuFORM.DialogResult

        If res = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(cur_miu, miuFORM.getMIU) Then
                Globals.ObjManager.update_save_button()
            End If

            meSLU.slot.Remove(slotINT)
            meSLU.slot.Add(slotINT, miuFORM.getMIU)

        End If

        miuFORM.Dispose()
        updatePAN()

        Return res

    End Function

    Private Sub Slot_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLOT_7.MouseDown, SLOT_6.MouseDown, SLOT_5.MouseDown, SLOT_4.MouseDown, SLOT_3.MouseDown, SLOT_2.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ProjMan.restore_slu_proj(meSLU)

            Dim i As Integer = sender.Name.Split("_")(1)

            update_dropdown(i)

            CType(sender, Panel).ContextMenuStrip.Show(MousePosition)

        End If

    End Sub
    Public Sub update_dropdown(ByVal slotINT As Integer)

        slotMOD.Enabled = False
        slotDEL.Enabled = False
        slotZACA.Enabled = False
        slotZACAB.Enabled = False
        slotMML.Enabled = False
        slotMIU.Enabled = False

        ' The handlers read the slot number back from the third ":" field of this text.
        mnuSLOT.Text = "SLOT " & meSLU.bus.Split(":")(0) & ":" & meSLU.bus.Split(":")(1) & ":" & slotINT.ToString

        If meSLU.slot.ContainsKey(slotINT) Then

            slotMOD.Enabled = True
            slotDEL.Enabled = True

        Else

            slotZACA.Enabled = True
            slotZACAB.Enabled = True
            slotMIU.Enabled = True
            ' An MML only in an odd slot whose left neighbour holds a ZAC.
            If TypeOf meSLU.slot(slotINT - 1) Is zac.tZAC And Not slotINT Mod 2 = 0 Then

                slotMML.Enabled = True
            End If

        End If

    End Sub

    Private Sub sluPAN_doubleclick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLU_R.DoubleClick, SLU_L.DoubleClick, SLU_C.DoubleClick

        ' Raises this panel's DoubleClick, which opens the SLU settings.
        Me.OnDoubleClick(e)

    End Sub
    Private Sub SLU_PAN_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick

        ' OK writes the SLU into the project. Any other result restores the project's copy.
        Dim res As DialogResult = setCONFIG()

        If res = Windows.Forms.DialogResult.OK Then

            ProjMan.update_slu_proj(meSLU)

        Else

            ProjMan.restore_slu_proj(meSLU)
            ' Slot edits made inside the dialog are already in the project, so the restored copy
            ' is drawn again.
            updatePAN()

        End If

    End Sub
    Private Sub SLU_BUSID_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLU_R.MouseDown, SLU_L.MouseDown, SLU_C.MouseDown, SLU_DISP_LAB.MouseDown

        Me.OnMouseDown(e)

    End Sub
    Private Sub SLU_NUM_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLU_R.MouseUp, SLU_L.MouseUp, SLU_C.MouseUp, SLU_DISP_LAB.MouseUp

        Me.OnMouseUp(e)

    End Sub
    Private Sub SLU_NUM_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLU_R.MouseMove, SLU_L.MouseMove, SLU_C.MouseMove

        Me.OnMouseMove(e)

    End Sub
    Private Sub moved() Handles Me.LocationChanged

        Globals.ObjManager.update_save_button()

    End Sub
    Private Sub SLU_PAN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Screen position minus panel position, as in ECU_PAN, so forwarded events from the
        ' children work too.
        mouseOFFSET = MousePosition - Me.Location
    End Sub

    Private Sub SLU_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, SLU_DISP_LAB.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location = New Point(MousePosition.X - mouseOFFSET.X, MousePosition.Y - mouseOFFSET.Y)
        End If
    End Sub

#End Region

#Region "aggiunta di un nuovo slot alla SLU"

    Private Function menu_slot(sender As Object) As Integer

        ' Menu items carry the slot in the menu text ("SLOT x:y:n"); other senders are controls
        ' named with a "_n" suffix.
        If TypeOf sender Is ToolStripMenuItem Then
            Return CInt(CType(sender, ToolStripMenuItem).GetCurrentParent().Text.ToString.Split(":").Last)
        Else
            Return CInt(sender.name.ToString.Split("_").Last)
        End If

    End Function
    Private Sub slotDEL_Click(sender As Object, e As EventArgs) Handles slotDEL.Click
        Dim bEMMLL As Boolean
        Dim slotINT As Integer
        Dim deleted As Boolean
        Dim prevZAC As zac.tZAC

        slotINT = menu_slot(sender)

        bEMMLL = TypeOf meSLU.slot(slotINT) Is mml.tMML

        ' Only the last occupied slot can be deleted, so the keys stay contiguous.
        If Not meSLU.slot.ContainsKey(slotINT + 1) Or slotINT = 7 Then

            deleted = Funzioni.delSLOT(slotINT, meSLU.slot)

            If deleted Then

                ' Without the MML, the ZAC to its left no longer claims one.
                If bEMMLL Then

                    prevZAC = New zac.tZAC()
                    meSLU.GetPrevZAC(prevZAC, slotINT)
                    prevZAC.en_mml = False
                    meSLU.slot.Remove(slotINT - 1)
                    meSLU.slot.Add(slotINT - 1, prevZAC)
                End If

                ' The project keeps its own copy of the SLU, so the delete is written to it here.
                ProjMan.update_slu_proj(meSLU)
                Globals.ObjManager.populate_tree()
                Globals.ObjManager.update_save_button()

            End If

        Else

            MsgBox(Funzioni.GetMess(Cod_Mss.DEL_SLOTS), MsgBoxStyle.Critical)
        End If

        updatePAN()

    End Sub
    Private Sub slotMOD_Click(sender As Object, e As EventArgs) Handles slotMOD.Click
        Dim i As Integer = menu_slot(sender)

        If meSLU.slot.ContainsKey(i) Then

            edit_slot(i)

            Globals.ObjManager.update_save_button()

        End If

    End Sub
    Private Sub slotZACA_Click(sender As Object, e As EventArgs) Handles slotZACA.Click
        Dim i As Integer = menu_slot(sender)

        ' Set around the add and edit, so that a cancel removes the ZAC just inserted.
        aggiungi_zac = True
        Funzioni.addZAC(i, meSLU.slot, meSLU.bus, False)
        edit_zac(i, False)
        aggiungi_zac = False
        Globals.ObjManager.update_save_button()

    End Sub
    Private Sub slotZACAB_Click(sender As Object, e As EventArgs) Handles slotZACAB.Click
        Dim i As Integer = menu_slot(sender)

        aggiungi_zac = True
        Funzioni.addZAC(i, meSLU.slot, meSLU.bus, True)
        edit_zac(i, True)
        aggiungi_zac = False
        Globals.ObjManager.update_save_button()

    End Sub
    Private Sub slotMML_Click(sender As Object, e As EventArgs) Handles slotMML.Click
        Dim i As Integer = menu_slot(sender)

        aggiungi_mml = True
        Funzioni.addMML(i, meSLU.slot, meSLU.bus)
        edit_mml(i)
        aggiungi_mml = False
        Globals.ObjManager.update_save_button()

    End Sub
    Private Sub slotMIU_Click(sender As Object, e As EventArgs) Handles slotMIU.Click
        Dim i As Integer = menu_slot(sender)

        Funzioni.addMIU(i, meSLU.slot, meSLU.bus)
        edit_miu(i)

        Globals.ObjManager.update_save_button()

    End Sub

#End Region

#Region "config"
    Private Sub CFG_BUT_Click(sender As Object, e As EventArgs) Handles CFG_BUT.Click
        ' Same path as a double-click on the panel: opens the SLU settings.
        Me.OnDoubleClick(e)
    End Sub
#End Region

End Class
