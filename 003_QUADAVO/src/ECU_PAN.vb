' Draws one ECU as a draggable panel, with a picture per slot and a tree of its cards, and sends
' every slot edit through a modal dialog. mEECU holds the ECU; its slot collection is keyed by
' slot number and holds ZAC, SAC, MML or MIU cards, and updatePAN redraws both views from it. A
' double-click, tree or context-menu action picks the slot and dispatches on the card type to an
' edit_* method. That method calls the matching *CONFIG dialog function, which replaces the slot
' entry on OK, and then either stores the ECU into ProjMan or restores it from there. The
' aggiungi_zac and aggiungi_mml flags are raised only while a freshly added card is being edited,
' so that a cancel removes that card instead of restoring.
Imports BEST_LIB

Public Class ECU_PAN

    ''' <summary>
    ''' ECU on display. Its bus string is colon-separated, and its second field is the ECU number
    ''' used by populate_tree, update_dropdown and del_ecu. setCONFIG replaces it with the dialog's
    ''' result on OK.
    ''' </summary>
    Private mEECU As ecu.tECU
    Private myCFGECU As ECU_CONFIG
    ''' <summary>
    ''' True only between addZAC and the end of edit_zac in slotZACA_Click and slotZACAB_Click;
    ''' edit_zac reads it to drop the new ZAC on cancel.
    ''' </summary>
    Private aggiungi_zac As Boolean
    ''' <summary>
    ''' Same role as aggiungi_zac, for the MML added by slotMML_Click and checked in edit_mml.
    ''' </summary>
    Private aggiungi_mml As Boolean

    ''' <summary>
    ''' Screen mouse position minus panel Location at mouse-down. ECU_PAN_MouseMove subtracts it to
    ''' keep the grab point: a mouse at (500,300) on a panel at (420,250) gives (80,50), and moving
    ''' the mouse to (520,310) puts the panel at (440,260).
    ''' </summary>
    Private mouseOFFSET As Point


#Region "população da ECU"

    Public Sub New(ecuCFG As ecu.tECU)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        aggiungi_zac = False
        aggiungi_mml = False

        mEECU = ecuCFG

        ' update_dropdown resets these enabled states every time a slot is right-clicked.
        slotMOD.Enabled = True
        slotDEL.Enabled = True
        slotZACA.Enabled = True
        slotZACAB.Enabled = True
        slotMML.Enabled = True


        slotMOD.Text = Funzioni.GetMess(Cod_Mss.MODIFICA)
        slotDEL.Text = Funzioni.GetMess(Cod_Mss.CANCELLA)
        slotZACA.Text = Funzioni.labelZACA
        slotZACAB.Text = Funzioni.labelZACAB
        slotMML.Text = Funzioni.labelMML
        slotMIU.Text = Funzioni.labelMIU

        updatePAN()
    End Sub
    ''' <summary>
    ''' Opens ECU_CONFIG on the ECU restored from the project. On OK it refreshes the save button
    ''' only when Object.Equals says the returned ECU differs, then adopts it. The dialog is
    ''' disposed and the panel redrawn whatever the result. The caller, SLU_PAN_DoubleClick, decides
    ''' whether the project is updated or restored.
    ''' </summary>
    Public Function setCONFIG() As DialogResult
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_ecu_proj(mEECU)

        myCFGECU = New ECU_CONFIG(mEECU)
        myCFGECU.ShowDialog()
        Dim dlgres As DialogResult = myCFGECU.DialogResult
        If dlgres = Windows.Forms.DialogResult.OK _
        Then

            If Not Object.Equals(mEECU, myCFGECU.getECU) Then

                Globals.ObjManager.update_save_button()

            End If

            mEECU = myCFGECU.getECU

        End If
        myCFGECU.Dispose()

        updatePAN()
        Return dlgres
    End Function
    ''' <summary>
    ''' Builds two code arrays indexed by slot number, 0 to 9, and paints the SLOT_n and MVL_n
    ''' panels from them. Entries left unset stay Nothing, and selSLOTIMG shows those as empty
    ''' slots.
    ''' </summary>
    Public Sub populate_slot()

        Dim elemSLOT(9) As String
        Dim tipoSLOT As String
        Dim elemMVL(9) As String

        For Each obje As Object In mEECU.slot.Values

            If TypeOf obje Is zac.tZAC Then

                Dim zacOOBJ As zac.tZAC = CType(obje, zac.tZAC)
                ' The slot number is the third colon field of the card's bus; SAC and MML cards
                ' use fakeBus instead. A ZAC whose bus ends in ":4" fills index 4.
                Dim id_zac As Integer = CInt(zacOOBJ.bus.Split(":")(2))

                zacOOBJ = CType(obje, zac.tZAC)
                ' "AB" gives the ZAC_AB picture and "A" the plain ZAC picture; any other tipo_zac
                ' leaves the slot drawn as empty.
                If zacOOBJ.tipo_zac = "AB" Then

                    elemSLOT(id_zac) = "ZAB"
                    elemMVL(id_zac) = ""

                Else
                    zacOOBJ = CType(obje, zac.tZAC)

                    If zacOOBJ.tipo_zac = "A" Then
                        elemSLOT(id_zac) = "Z"
                        elemMVL(id_zac) = ""
                    End If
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
                mmlOBJ = CType(obje, mml.tMML)
                ' The MV code is set only for an MML with en_mvl, so the MVL panel of every other
                ' slot stays hidden.
                If mmlOBJ.en_mvl = True Then elemMVL(id_mml) = "MV"

            ElseIf TypeOf obje Is miu.tMIU Then
                Dim miuOOBJ As miu.tMIU = CType(obje, miu.tMIU)
                Dim id_miu As Integer = CInt(miuOOBJ.bus.Split(":")(2))

                elemSLOT(id_miu) = "MIU"
                elemMVL(id_miu) = ""
            End If
        Next


        ' Panel names carry the slot number after the underscore; panels named otherwise are
        ' skipped.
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

        ' SLOT_3 to SLOT_9 are enabled only when the slot below is occupied, so the slots fill
        ' upward without gaps. With cards in 2 and 3, SLOT_3 and SLOT_4 are enabled and SLOT_5
        ' onward are not. SLOT_2 is never touched here.
        For id As Integer = 3 To 9
            CType(Me.Controls(String.Format("SLOT_{0}", id)), Panel).Enabled = mEECU.slot.ContainsKey(id - 1)
        Next
    End Sub
    ''' <summary>
    ''' Maps a populate_slot code to its resource picture. Nothing or any unknown code falls to the
    ''' empty-slot picture.
    ''' </summary>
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
    ''' <summary>
    ''' Returns the current ECU, which setCONFIG and the slot dialogs keep replacing.
    ''' </summary>
    Public Function getCTL() As ecu.tECU
        Return mEECU
    End Function
    ''' <summary>
    ''' Both views are rebuilt from mEECU, so call this after any change to mEECU.slot.
    ''' </summary>
    Public Sub updatePAN()

        populate_slot()
        populate_tree()

    End Sub

#End Region

#Region "treeview management"
    ''' <summary>
    ''' Val turns the node Name back into the slot number; populate_tree sets that Name. The root
    ''' node's Name starts with letters, so it yields 0.
    ''' </summary>
    Private Sub SLU_DISP_LAB_DoubleClick(sender As Object, e As EventArgs) Handles ECU_DISP_LAB.DoubleClick

        Dim nodo_scel As TreeNode = ECU_DISP_LAB.SelectedNode
        If Not nodo_scel Is Nothing Then
            Dim i As Integer = Val(nodo_scel.Name)
            ProjMan.restore_ecu_proj(mEECU)

            If TypeOf mEECU.slot(i) Is zac.tZAC Then

                If CType(mEECU.slot(i), zac.tZAC).tipo_zac = "AB" Then

                    edit_zac(i, True)

                Else

                    edit_zac(i, False)

                End If

            ElseIf TypeOf mEECU.slot(i) Is sac.tSAC Then

                edit_sac(i)
            ElseIf TypeOf mEECU.slot(i) Is mml.tMML Then
                edit_mml(i)
            ElseIf TypeOf mEECU.slot(i) Is miu.tMIU Then

                edit_miu(i)
            End If
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds the tree with one root named after the ECU number and one child per slot. Each
    ''' child's Name is its slot number, which the tree double-click handler reads back.
    ''' </summary>
    Public Sub populate_tree()

        'cancello il contenuto dell'albero
        ECU_DISP_LAB.Nodes.Clear()

        'Aggiungo il bus ECU con il suo identificatore numerico
        ECU_DISP_LAB.Nodes.Add("ECU " + mEECU.bus.Split(":")(1), Funzioni.labelECU & " " & mEECU.bus.Split(":")(1))

        Dim cur_index As New Integer
        Dim cur_node As TreeNode

        ' Walks slot numbers 2 to Count+1; with three cards it visits 2, 3 and 4. This matches the
        ' cards because slots fill upward from 2 and slotDEL_Click only deletes a card with no
        ' card after it.
        For cur_index = 2 To mEECU.slot.Values.Count + 1

            cur_node = New TreeNode
            With cur_node

                .Name = cur_index.ToString


                If TypeOf mEECU.slot(cur_index) Is zac.tZAC Then
                    Dim zacCARD As zac.tZAC = CType(mEECU.slot(cur_index), zac.tZAC)
                    .Text = zacCARD.name

                ElseIf TypeOf mEECU.slot(cur_index) Is sac.tSAC Then
                    Dim sacCARD As sac.tSAC = CType(mEECU.slot(cur_index), sac.tSAC)
                    .Text = sacCARD.name

                ElseIf TypeOf mEECU.slot(cur_index) Is mml.tMML Then
                    Dim mmlCARD As mml.tMML = CType(mEECU.slot(cur_index), mml.tMML)
                    .Text = mmlCARD.name

                ElseIf TypeOf mEECU.slot(cur_index) Is miu.tMIU Then
                    Dim miuCARD As miu.tMIU = CType(mEECU.slot(cur_index), miu.tMIU)
                    .Text = miuCARD.name

                Else
                    .Text = GetMess(Cod_Mss.SLOT_VUOTO)

                End If

                ECU_DISP_LAB.Nodes(0).Nodes.Add(cur_node)
                ECU_DISP_LAB.Nodes(0).Expand()

            End With

        Next


    End Sub

#End Region

#Region "configurações dos slots"

    ''' <summary>
    ''' The slot number is the suffix of the panel name. An empty slot does nothing, and a ZAC of
    ''' type "AB" is edited with the second-line flag set.
    ''' </summary>
    Private Sub SLOT_DoubleClick(sender As Object, e As EventArgs) Handles SLOT_9.DoubleClick, SLOT_8.DoubleClick, SLOT_7.DoubleClick _
                            , SLOT_6.DoubleClick, SLOT_5.DoubleClick, SLOT_4.DoubleClick _
                            , SLOT_3.DoubleClick, SLOT_2.DoubleClick

        Dim pan_source As Panel = CType(sender, Panel)
        Dim i As Integer = CInt(pan_source.Name.Split("_")(1))
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_ecu_proj(mEECU)

        If mEECU.slot.ContainsKey(i) Then

            If TypeOf mEECU.slot(i) Is zac.tZAC Then

                If CType(mEECU.slot(i), zac.tZAC).tipo_zac = "AB" Then

                    edit_zac(i, True)

                Else
                    edit_zac(i, False)
                End If

            ElseIf TypeOf mEECU.slot(i) Is sac.tSAC Then

                edit_sac(i)
            ElseIf TypeOf mEECU.slot(i) Is mml.tMML Then

                edit_mml(i)
            ElseIf TypeOf mEECU.slot(i) Is miu.tMIU Then

                edit_miu(i)
            End If

        End If

    End Sub
    ''' <summary>
    ''' On OK the edited ECU is stored into the project, otherwise the project's copy is restored.
    ''' The global tree is refreshed either way.
    ''' </summary>
    Public Sub edit_sac(slotINT As Integer)

        Dim res As DialogResult = sacCONFIG(slotINT)

        If res = Windows.Forms.DialogResult.OK Then

            ProjMan.update_ecu_proj(mEECU)

        Else

            ProjMan.restore_ecu_proj(mEECU)

        End If
        Globals.ObjManager.populate_tree()

    End Sub
    ''' <summary>
    ''' A cancel on a just-added MML removes it and stores that removal. The redraw is needed
    ''' because mmlCONFIG drew the panel with the new card still in place.
    ''' </summary>
    Public Sub edit_mml(slotINT As Integer)

        Dim res As DialogResult = mmlCONFIG(slotINT)

        If res = Windows.Forms.DialogResult.OK Then

            ProjMan.update_ecu_proj(mEECU)

        Else

            If aggiungi_mml Then
                mEECU.slot.Remove(slotINT)
                ProjMan.update_ecu_proj(mEECU)
                updatePAN()

            Else
                ProjMan.restore_ecu_proj(mEECU)
            End If

        End If
        Globals.ObjManager.populate_tree()

    End Sub
    ''' <summary>
    ''' Gives the dialog the SAC plus the ZAC that GetPrevZAC resolves for this slot. On OK the SAC
    ''' replaces the slot entry. The dialog's ZAC is written into the slot below only when auto_vol
    ''' changed; for a SAC in slot 5, that ZAC goes to slot 4.
    ''' </summary>
    Public Function sacCONFIG(ByVal slotINT) As System.Windows.Forms.DialogResult

        Dim cur_sac As sac.tSAC = CType(mEECU.slot(slotINT), sac.tSAC)
        Dim prev_zac As New zac.tZAC

        mEECU.GetPrevZAC(prev_zac, slotINT)

        Dim sacFRMM As New SAC_CONFIG(cur_sac, prev_zac)
        sacFRMM.ShowDialog()

        Dim res As DialogResult = sacFRMM.DialogResult

        If res = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(cur_sac, sacFRMM.getSAC) Then
                Globals.ObjManager.update_save_button()
            End If

            mEECU.slot.Remove(slotINT)
            mEECU.slot.Add(slotINT, sacFRMM.getSAC)

            If Not sacFRMM.getZAC.auto_vol = prev_zac.auto_vol Then
                mEECU.slot.Remove(slotINT - 1)
                mEECU.slot.Add(slotINT - 1, sacFRMM.getZAC)
            End If

        End If

        sacFRMM.Dispose()
        updatePAN()

        Return res

    End Function

    ''' <summary>
    ''' Same flow as sacCONFIG, except that the neighbouring ZAC is written back into slotINT-1 when
    ''' en_mml changed.
    ''' </summary>
    Public Function mmlCONFIG(slotINT) As Windows.Forms.DialogResult

        Dim cur_mml As mml.tMML = CType(mEECU.slot(slotINT), mml.tMML)
        Dim prev_zac As New zac.tZAC

        mEECU.GetPrevZAC(prev_zac, slotINT)

        Dim mmlFRMM As New MML_CONFIG(cur_mml, prev_zac)
        mmlFRMM.ShowDialog()

        Dim res As DialogResult = mmlFRMM.DialogResult

        If res = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(cur_mml, mmlFRMM.getMML) Then
                Globals.ObjManager.update_save_button()
            End If

            mEECU.slot.Remove(slotINT)
            mEECU.slot.Add(slotINT, mmlFRMM.getMML)

            If mmlFRMM.getZAC.en_mml <> prev_zac.en_mml Then
                mEECU.slot.Remove(slotINT - 1)
                mEECU.slot.Add(slotINT - 1, mmlFRMM.getZAC)
            End If

        End If

        mmlFRMM.Dispose()
        updatePAN()

        Return res

    End Function

    ''' <summary>
    ''' Edits the ZAC in slotINT, then settles the cards next to it. The type and the even-slot flag
    ''' are set on the card before the dialog opens. After OK, the SAC or MML returned by the dialog
    ''' is placed in slotINT+1 according to en_mml and to what already occupies slotINT+1 and
    ''' slotINT+2.
    ''' </summary>
    Public Function zacCONFIG(slotINT As Integer _
                              , abilitazione As Boolean) As System.Windows.Forms.DialogResult


        Dim cur_zac As zac.tZAC = CType(mEECU.slot(slotINT), zac.tZAC)
        If abilitazione Then
            cur_zac.tipo_zac = "AB"
        Else
            cur_zac.tipo_zac = "A"
        End If

        If slotINT Mod 2 = 0 Then
            cur_zac.abilita_box_mml = True 'indica que é slot par, logo permitido MML
        Else
            cur_zac.abilita_box_mml = False
        End If

        ' prev_sac starts as a new tSAC; a returned SAC counts as changed when Object.Equals says
        ' it differs from this one.
        Dim prev_sac As New sac.tSAC
        Dim pro_mml As New mml.tMML

        mEECU.GetNextMML(pro_mml, slotINT)


        Dim zacfrmm As New ZAC_CONFIG(cur_zac, prev_sac, pro_mml)
        zacfrmm.ShowDialog()

        Dim res As DialogResult = zacfrmm.DialogResult

        If res = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(cur_zac, zacfrmm.returnZac) Then
                Globals.ObjManager.update_save_button()
            End If

            mEECU.slot.Remove(slotINT)
            mEECU.slot.Add(slotINT, zacfrmm.returnZac)

            'UPDATE DO BCK, CASO O CONTRÔLE TENHA SIDO ALTERADO
            If (cur_zac.amp_ctrl = zacfrmm.returnZac.amp_ctrl) = False And zacfrmm.returnZac.amp_ctrl = True Then
                mEECU.hasBCK = zacfrmm.returnZac.amp_ctrl
            End If

            ' A SAC from the dialog with a non-empty name takes slotINT+1, replacing what was
            ' there.
            If Not IsNothing(zacfrmm.returnSac.name) And Not zacfrmm.returnSac.name = "" Then
                If Not Object.Equals(zacfrmm.returnSac, prev_sac) Then
                    Globals.ObjManager.update_save_button()
                End If

                mEECU.slot.Remove(slotINT + 1)
                mEECU.slot.Add(slotINT + 1, zacfrmm.returnSac())
            End If

            'mudança de zac e verificação caso o proximo slote esteja vazio ou no ultimo da ecu
            If zacfrmm.returnZac.en_mml = True And zacfrmm.returnMml.name = "" _
                                            And Not TypeOf mEECU.slot(slotINT + 1) Is zac.tZAC _
                                            And Not TypeOf mEECU.slot(slotINT + 1) Is mml.tMML Then

                funzioni.addMML(slotINT + 1, mEECU.slot, mEECU.bus)
                Globals.ObjManager.update_save_button()

            ElseIf zacfrmm.returnZac.en_mml = True And zacfrmm.returnMml.name = "" _
               And TypeOf mEECU.slot(slotINT + 1) Is zac.tZAC Then

                MessageBox.Show(funzioni.GetMess(Cod_Mss.ARMA_MML), _
                                funzioni.GetMess(Cod_Mss.ERRORE), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                Dim zacfrmm_zac As zac.tZAC
                zacfrmm_zac = zacfrmm.returnZac
                zacfrmm_zac.en_mml = False
                mEECU.slot.Remove(slotINT)
                mEECU.slot.Add(slotINT, zacfrmm_zac)


            ElseIf zacfrmm.returnZac.en_mml = True And Not IsNothing(zacfrmm.returnMml.name) _
                                            And Not zacfrmm.returnMml.name = "" _
                                            And Not TypeOf mEECU.slot(slotINT + 1) Is zac.tZAC Then
                'atualiza o zac e a configuração mml
                If Not Object.Equals(zacfrmm.returnMml, pro_mml) Then Globals.ObjManager.update_save_button()
                mEECU.slot.Remove(slotINT + 1)
                mEECU.slot.Add(slotINT + 1, zacfrmm.returnMml)

            ElseIf zacfrmm.returnZac.en_mml = True And Not IsNothing(zacfrmm.returnMml.name) _
                                            And Not zacfrmm.returnMml.name = "" _
                                            And TypeOf mEECU.slot(slotINT + 1) Is zac.tZAC Then
                'provisiolment retorna apenas o zac para a posição anterior, sem o MML
                MessageBox.Show(funzioni.GetMess(Cod_Mss.ARMA_MML), _
                                funzioni.GetMess(Cod_Mss.ERRORE), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                Dim zacfrmm_zac As zac.tZAC
                zacfrmm_zac = zacfrmm.returnZac
                zacfrmm_zac.en_mml = False
                mEECU.slot.Remove(slotINT)
                mEECU.slot.Add(slotINT, zacfrmm_zac)

            ElseIf zacfrmm.returnZac.en_mml = False And zacfrmm.returnZac.abilita_box_mml = True Then
                'entra aqui porque zac não is zac-mml, mas esta dentro de um slot par
                If TypeOf mEECU.slot(slotINT + 1) Is mml.tMML And slotINT + 2 = 10 Then
                    'removo o mml seguinte pois a sua seguinte é a ultima slot, que nao pode possuir mml
                    funzioni.delSLOT(slotINT + 1, mEECU.slot)
                    Globals.ObjManager.update_save_button()

                ElseIf TypeOf mEECU.slot(slotINT + 1) Is mml.tMML And slotINT + 2 < 10 _
                                                    And Not TypeOf mEECU.slot(slotINT + 2) Is zac.tZAC Then
                    'ha mml.tmml no proximo slot e dois adiante nao ha zac (ha um outro slot mml que necessita de controle)
                    'provisoriamente removerei o mml posterior
                    funzioni.delSLOT(slotINT + 1, mEECU.slot)
                    Globals.ObjManager.update_save_button()

                ElseIf TypeOf mEECU.slot(slotINT + 1) Is mml.tMML And slotINT + 2 < 10 _
                                                    And TypeOf mEECU.slot(slotINT + 2) Is zac.tZAC Then
                    'ha mml.tmml no proximo slot e dois adiante ha zac , nao permita alterar o slot mml anterior
                    MessageBox.Show(funzioni.GetMess(Cod_Mss.ARMA_SEM_MML), _
                                    funzioni.GetMess(Cod_Mss.ERRORE_SEM_MML), _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                    Dim zacfrmm_zac As zac.tZAC
                    zacfrmm_zac = zacfrmm.returnZac()
                    zacfrmm_zac.en_mml = True

                    mEECU.slot.Remove(slotINT)
                    mEECU.slot.Add(slotINT, zacfrmm_zac)
                End If


            End If

        End If

        zacfrmm.Dispose()
        updatePAN()

        Return res

    End Function
    ''' <summary>
    ''' On OK the ECU is stored into the project. On cancel a ZAC added through the menu
    ''' (aggiungi_zac) is removed and the removal stored; otherwise the project's copy is restored.
    ''' The global tree is refreshed in all cases.
    ''' </summary>
    Public Sub edit_zac(slotINT As Integer, abilitazione_seconda_linea As Boolean)

        Dim res As DialogResult = zacCONFIG(slotINT, abilitazione_seconda_linea)

        If res = Windows.Forms.DialogResult.OK Then

            ProjMan.update_ecu_proj(mEECU)

        Else
            If aggiungi_zac Then
                mEECU.slot.Remove(slotINT)
                ProjMan.update_ecu_proj(mEECU)
                ' zacCONFIG drew the panel with the new ZAC still in its slot.
                updatePAN()

            Else
                ProjMan.restore_ecu_proj(mEECU)
            End If

        End If
        Globals.ObjManager.populate_tree()

    End Sub
    ''' <summary>
    ''' Unlike edit_zac and edit_mml there is no added-card flag here, so a cancel always goes to
    ''' restore_ecu_proj.
    ''' </summary>
    Public Sub edit_miu(slotINT As Integer)

        Dim res As DialogResult = miuCONFIG(slotINT)

        If res = Windows.Forms.DialogResult.OK Then

            ProjMan.update_ecu_proj(mEECU)

        Else

            ProjMan.restore_ecu_proj(mEECU)

        End If
        Globals.ObjManager.populate_tree()

    End Sub
    ''' <summary>
    ''' On OK the MIU replaces the slot entry; no neighbouring slot is touched.
    ''' </summary>
    Public Function miuCONFIG(ByVal slotINT) As System.Windows.Forms.DialogResult

        Dim cur_miu As miu.tMIU = CType(mEECU.slot(slotINT), miu.tMIU)

        Dim miuFORM As New MIU_CONFIG(cur_miu)
        miuFORM.ShowDialog()

        Dim res As DialogResult = miuFORM.DialogResult

        If res = Windows.Forms.DialogResult.OK Then

            If Not Object.Equals(cur_miu, miuFORM.getMIU) Then
                Globals.ObjManager.update_save_button()
            End If

            mEECU.slot.Remove(slotINT)
            mEECU.slot.Add(slotINT, miuFORM.getMIU)

        End If

        miuFORM.Dispose()
        updatePAN()

        Return res

    End Function

    ''' <summary>
    ''' Right button only. The slot number comes from the panel name through a late-bound
    ''' conversion, and update_dropdown prepares the menu before it is shown at the cursor.
    ''' </summary>
    Private Sub Slot_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLOT_9.MouseDown, SLOT_8.MouseDown, SLOT_7.MouseDown, SLOT_6.MouseDown, SLOT_5.MouseDown, SLOT_4.MouseDown, SLOT_3.MouseDown, SLOT_2.MouseDown


        If e.Button = Windows.Forms.MouseButtons.Right Then
            ProjMan.restore_ecu_proj(mEECU)

            Dim i As Integer = sender.Name.Split("_")(1)

            update_dropdown(i)

            CType(sender, Panel).ContextMenuStrip.Show(MousePosition)

        End If

    End Sub
    ''' <summary>
    ''' Disables every item, then titles mnuSLOT "SLOT a:b:n" from the first two bus fields and the
    ''' slot number. The menu handlers parse the slot number back from the last colon field of their
    ''' parent strip's Text.
    ''' </summary>
    Public Sub update_dropdown(ByVal slotINT As Integer)

        'disable all
        slotMOD.Enabled = False
        slotDEL.Enabled = False
        slotZACA.Enabled = False
        slotZACAB.Enabled = False
        slotMML.Enabled = False
        slotMIU.Enabled = False

        mnuSLOT.Text = "SLOT " & mEECU.bus.Split(":")(0) & ":" & mEECU.bus.Split(":")(1) & ":" & slotINT.ToString


        ' A filled slot can only be modified or deleted; an empty slot can receive a ZAC, an AB
        ' ZAC or an MIU.
        If mEECU.slot.ContainsKey(slotINT) Then

            slotMOD.Enabled = True
            slotDEL.Enabled = True

        Else

            slotZACA.Enabled = True
            slotZACAB.Enabled = True
            slotMIU.Enabled = True
            ' MML is offered only in an odd slot directly after a ZAC: empty slot 5 with a ZAC in
            ' 4 qualifies, slot 4 after a ZAC in 3 does not. This matches the abilita_box_mml flag
            ' that zacCONFIG sets on even-slot ZACs.
            If TypeOf mEECU.slot(slotINT - 1) Is zac.tZAC And Not slotINT Mod 2 = 0 Then

                slotMML.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Double-clicks on the side labels are raised as the panel's own DoubleClick, which reaches
    ''' SLU_PAN_DoubleClick.
    ''' </summary>
    Private Sub ecuPAN_doubleclick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLU_R.DoubleClick, SLU_L.DoubleClick

        Me.OnDoubleClick(e)

    End Sub
    ''' <summary>
    ''' On cancel the project copy is restored and the panel redrawn again, because setCONFIG drew
    ''' the ECU as it was before the restore.
    ''' </summary>
    Private Sub SLU_PAN_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick

        Dim res As DialogResult = setCONFIG()

        If res = Windows.Forms.DialogResult.OK Then

            ProjMan.update_ecu_proj(mEECU)

        Else

            ProjMan.restore_ecu_proj(mEECU)
            updatePAN()

        End If

    End Sub
    ''' <summary>
    ''' Child mouse events are re-raised on the panel so it can be dragged by them. The drag offset
    ''' uses the screen MousePosition rather than e's control-relative point, so the forwarded
    ''' coordinates do not matter.
    ''' </summary>
    Private Sub ECU_BUSID_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLU_R.MouseDown, SLU_L.MouseDown, ECU_DISP_LAB.MouseDown

        Me.OnMouseDown(e)

    End Sub
    Private Sub ECU_NUM_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLU_R.MouseUp, SLU_L.MouseUp, ECU_DISP_LAB.MouseUp

        Me.OnMouseUp(e)

    End Sub
    Private Sub ECU_NUM_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLU_R.MouseMove, SLU_L.MouseMove

        Me.OnMouseMove(e)

    End Sub
    ''' <summary>
    ''' Every location change, including each step of a drag, refreshes the save button.
    ''' </summary>
    Private Sub moved() Handles Me.LocationChanged

        Globals.ObjManager.update_save_button()

    End Sub
    Private Sub ECU_PAN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, ECU_DISP_LAB.MouseDown
        mouseOFFSET = MousePosition - Me.Location
    End Sub

    Private Sub ECU_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, ECU_DISP_LAB.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location = New Point(MousePosition.X - mouseOFFSET.X, MousePosition.Y - mouseOFFSET.Y)
        End If
    End Sub

    Private Sub ECU_DISP_LAB_DoubleClick(sender As Object, e As EventArgs)

        Dim nodo_scel As TreeNode = ECU_DISP_LAB.SelectedNode
        If Not nodo_scel Is Nothing Then
            Dim i As Integer = Val(nodo_scel.Name)
            If TypeOf mEECU.slot(i) Is zac.tZAC Then

                If CType(mEECU.slot(i), zac.tZAC).tipo_zac = "AB" Then

                    edit_zac(i, True)
                Else
                    edit_zac(i, False)


                End If


            ElseIf TypeOf mEECU.slot(i) Is sac.tSAC Then

                edit_sac(i)
            ElseIf TypeOf mEECU.slot(i) Is mml.tMML Then
                edit_mml(i)
            ElseIf TypeOf mEECU.slot(i) Is miu.tMIU Then

                edit_miu(i)
            End If
        End If


    End Sub


#End Region

#Region "adição de um novo slot à ECU"

    Private Sub slotSAC_Click(sender As Object, e As EventArgs)
        'não usado
        'provavel expansao para "analise" dos outros slots ( ZACs , MML's etc...)

        Dim i As Integer = CInt(sender.GetCurrentParent().Text.split(":")(2))

        funzioni.addSAC(i, mEECU.slot, mEECU.bus)
        edit_sac(i)

    End Sub
    Private Sub slotZAC_Click(sender As Object, e As EventArgs)
        'não usado
        'provavel expansao para "analise" dos outros slots ( ZACs , MML's etc...)

    End Sub
    ''' <summary>
    ''' Deletes a card only when slotINT+1 is empty or slotINT is 10; otherwise the DEL_SLOTS
    ''' message is shown. The card type is read before delSLOT, because the entry is gone
    ''' afterwards. When an MML was removed, the ZAC below it is rewritten with en_mml cleared.
    ''' </summary>
    Private Sub slotDEL_Click(sender As Object, e As EventArgs) Handles slotDEL.Click
        Dim bEMMLL As Boolean
        Dim slotINT As Integer
        Dim deleted As Boolean
        Dim prevZAC As zac.tZAC

        slotINT = CInt(sender.GetCurrentParent().Text.split(":")(2))


        bEMMLL = TypeOf mEECU.slot(slotINT) Is mml.tMML

        If Not mEECU.slot.ContainsKey(slotINT + 1) Or slotINT = 10 Then

            deleted = funzioni.delSLOT(slotINT, mEECU.slot)

            If deleted Then

                If bEMMLL Then

                    prevZAC = New zac.tZAC()
                    mEECU.GetPrevZAC(prevZAC, slotINT)
                    prevZAC.en_mml = False
                    mEECU.slot.Remove(slotINT - 1)
                    mEECU.slot.Add(slotINT - 1, prevZAC)
                End If
                ProjMan.update_ecu_proj(mEECU)
                Globals.ObjManager.populate_tree()

                Globals.ObjManager.update_save_button()

            End If

        Else

            MsgBox(funzioni.GetMess(Cod_Mss.DEL_SLOTS), MsgBoxStyle.Critical)
        End If

        updatePAN()

    End Sub
    ''' <summary>
    ''' Accepts a menu item, taking the slot from the last colon field of its parent's Text, or a
    ''' control whose name ends in _n. The save button is refreshed whether or not the dialog was
    ''' confirmed.
    ''' </summary>
    Private Sub slotMOD_Click(sender As Object, e As EventArgs) Handles slotMOD.Click
        Dim i As Integer

        If TypeOf sender Is ToolStripMenuItem Then

            Dim slotSPLIT = CType(sender, ToolStripMenuItem).GetCurrentParent().Text.ToString

            i = CInt(slotSPLIT.Split(":").Last)

        Else
            Dim slotSPLIT = sender.name.ToString

            i = CInt(slotSPLIT.Split("_").Last)
        End If


        If mEECU.slot.ContainsKey(i) Then

            If TypeOf mEECU.slot(i) Is zac.tZAC Then

                If CType(mEECU.slot(i), zac.tZAC).tipo_zac = "AB" Then

                    edit_zac(i, True)

                Else
                    edit_zac(i, False)

                End If


            ElseIf TypeOf mEECU.slot(i) Is sac.tSAC Then

                edit_sac(i)
            ElseIf TypeOf mEECU.slot(i) Is mml.tMML Then
                edit_mml(i)
            ElseIf TypeOf mEECU.slot(i) Is miu.tMIU Then

                edit_miu(i)


            End If

            Globals.ObjManager.update_save_button()

        End If

    End Sub
    Private Sub slotZACA_Click(sender As Object, e As EventArgs) Handles slotZACA.Click
        Dim i As Integer

        If TypeOf sender Is ToolStripMenuItem Then
            i = CInt(CType(sender, ToolStripMenuItem).GetCurrentParent().Text.ToString.Split(":").Last)
        Else
            i = CInt(sender.name.ToString.Split("_").Last)
        End If


        ' The flag must be raised before edit_zac runs and lowered afterwards, so that only this
        ' added ZAC is discarded on cancel.
        aggiungi_zac = True

        funzioni.addZAC(i, mEECU.slot, mEECU.bus, False)
        edit_zac(i, False)
        aggiungi_zac = False
        Globals.ObjManager.update_save_button()


    End Sub
    Private Sub slotZACAB_Click(sender As Object, e As EventArgs) Handles slotZACAB.Click
        Dim i As Integer

        If TypeOf sender Is ToolStripMenuItem Then
            i = CInt(CType(sender, ToolStripMenuItem).GetCurrentParent().Text.ToString.Split(":").Last)
        Else
            i = CInt(sender.name.ToString.Split("_").Last)
        End If


        aggiungi_zac = True

        ' Passing True to addZAC and to edit_zac makes the new card an "AB" ZAC.
        funzioni.addZAC(i, mEECU.slot, mEECU.bus, True)
        edit_zac(i, True)
        aggiungi_zac = False
        Globals.ObjManager.update_save_button()


    End Sub
    ''' <summary>
    ''' Reads the slot number from the menu title, then adds and edits the MML with aggiungi_mml
    ''' raised.
    ''' </summary>
    Private Sub slotMML_Click(sender As Object, e As EventArgs) Handles slotMML.Click
        Dim i As Integer = CInt(sender.GetCurrentParent().Text.split(":")(2))

        aggiungi_mml = True
        funzioni.addMML(i, mEECU.slot, mEECU.bus)
        edit_mml(i)
        aggiungi_mml = False
        Globals.ObjManager.update_save_button()

    End Sub


#End Region

#Region "del_ecu & config"
    ''' <summary>
    ''' Only the last ECU added can be deleted, and only once it holds no cards. Its number is the
    ''' second bus field minus 1, so a bus whose second field is 3 passes only when
    ''' ProjMan.ecu_count is 2.
    ''' </summary>
    Private Sub del_ecu() Handles DELETE_BUT.Click

        Dim box1 As MsgBoxResult = MsgBox(funzioni.GetMess(Cod_Mss.ECU_I_DEL), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo)

        If box1 = vbNo Then

            Exit Sub

        End If


        Dim delpossobln As Boolean = True
        Dim i As Integer = CInt(mEECU.bus.Split(":")(1)) - 1

        'La rimozione é possibile solo per la ultima ECU aggiunta al progetto
        If i <> ProjMan.ecu_count Then

            MsgBox(funzioni.GetMess(Cod_Mss.DEL_LAST_ECU), MsgBoxStyle.Critical)
            Exit Sub
        End If

        'conta gli slot 
        If mEECU.slot.Count > 0 Then

            MsgBox(funzioni.GetMess(Cod_Mss.DEL_SLOTS), MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The panel is taken off the manager and the project before the trees refresh, and only
        ' then is it disposed.
        Globals.ObjManager.remove_ecu_pan()
        ProjMan.remove_ecu_from_project()
        Globals.ObjManager.populate_tree()
        Globals.ObjManager.update_save_button()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Routed through OnDoubleClick so the button follows the same setCONFIG path as a
    ''' double-click.
    ''' </summary>
    Private Sub CFG_BUT_Click(sender As Object, e As EventArgs) Handles CFG_BUT.Click
        Me.OnDoubleClick(e)
    End Sub
    ''' <summary>
    ''' Adds an MIU in the slot named by the menu title and opens its dialog straight away.
    ''' </summary>
    Private Sub slotMIU_Click(sender As Object, e As EventArgs) Handles slotMIU.Click
        Dim i As Integer = CInt(sender.GetCurrentParent().Text.split(":")(2))

        funzioni.addMIU(i, mEECU.slot, mEECU.bus)
        edit_miu(i)

        Globals.ObjManager.update_save_button()


    End Sub

#End Region

End Class
