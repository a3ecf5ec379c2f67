''' <summary>
''' A user control for editing the slot layout of a tECU object. It draws one picture per slot
''' according to what the slot holds. Each slot button opens a context menu that adds, modifies or
''' deletes tZAC, tSAC or tMML entries. Each edit opens a modal config dialog, writes the returned
''' objects back into meECU.slot by removing and re-adding their keys, and redraws through
''' populate_slot. The edit_* methods then tell the project manager to update or restore the ECU,
''' and the result event hands meECU back when OK or Cancel is pressed.
''' </summary>
Public Class ECUCFG_CTL

    ''' <summary>
    ''' The constructor replaces this instance with the object it is given. Every handler below
    ''' reads and writes that object's slot collection and hasBCK flag.
    ''' </summary>
    Private meECU As BEST_LIB.ecu.tECU = New BEST_LIB.ecu.tECU

    ''' <summary>
    ''' True only while slotZACA_Click or slotZACAB_Click runs edit_zac. A dialog that is not
    ''' confirmed then removes the just-added entry instead of restoring the project.
    ''' </summary>
    Private aggiungi_zac As Boolean
    ''' <summary>
    ''' Same role as aggiungi_zac, for the tMML entry added by slotMML_Click and checked in
    ''' edit_mml.
    ''' </summary>
    Private aggiungi_mml As Boolean

#Region "OBJ INTERFACE"
    ''' <summary>
    ''' Raised with DialogResult.OK by saveState and with DialogResult.Abort by CANC_BUT_Click,
    ''' always carrying meECU.
    ''' </summary>
    Public Event result(ByVal dr As DialogResult, ByVal slu As BEST_LIB.ecu.tECU)
#End Region

#Region "FUNCTION"

    ''' <summary>
    ''' Labels come from message numbers through GetMess. meECU must be assigned before
    ''' populate_slot and the EN_SPARE assignment, because both read it.
    ''' </summary>
    Sub New(ByVal cfgECU As BEST_LIB.ecu.tECU)
        InitializeComponent()
        aggiungi_zac = False
        aggiungi_mml = False
        SLOT_2_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_3_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_4_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_5_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_6_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_7_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_8_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        SLOT_9_BUT.Text = BEST_LIB.Funzioni.GetMess(24)
        CANC_BUT.Text = BEST_LIB.Funzioni.GetMess(25)
        EN_SPARE.Text = BEST_LIB.Funzioni.GetMess(187)
        Me.meECU = cfgECU
        Call populate_slot()
        EN_SPARE.Checked = meECU.hasBCK
        slotMOD.Text = BEST_LIB.Funzioni.GetMess(106)
        slotDEL.Text = BEST_LIB.Funzioni.GetMess(48)
        slotZACA.Text = BEST_LIB.Funzioni.labelZACA
        slotZACAB.Text = BEST_LIB.Funzioni.labelZACAB
        slotMML.Text = BEST_LIB.Funzioni.labelMML
    End Sub

    Public Function getECU() As BEST_LIB.ecu.tECU
        Return meECU
    End Function

    ''' <summary>
    ''' Builds two arrays indexed 0 to 10 by slot number, then sets the slot pictures from them and
    ''' enables the slot buttons. The slot number is the third colon-separated field of bus for tZAC
    ''' and of fakeBus for tSAC and tMML. For example, a bus of "1:2:4" fills index 4; a field above
    ''' 10 falls outside the arrays.
    ''' </summary>
    Public Sub populate_slot()
        Dim splt_out() As String
        Dim slot_prefix As String
        Dim codeSLOT(0 To 10) As String
        Dim codeMV(0 To 10) As String
        For Each s_item In meECU.slot.Values
            If TypeOf s_item Is BEST_LIB.zac.tZAC Then
                Dim ZAC_OBJ As BEST_LIB.zac.tZAC = s_item
                Dim slotStr As String = ZAC_OBJ.bus

                ' The string field is converted implicitly to Integer, so a non-numeric third
                ' field throws here.
                Dim slotINT As Integer = slotStr.Split(":")(2)
                ' A tipo_zac other than "AB" or "A" leaves the entry Nothing, which selSLOTIMG
                ' shows as an empty slot.
                If CType(s_item, BEST_LIB.zac.tZAC).tipo_zac = "AB" Then
                    codeSLOT(slotINT) = "ZAB"
                    codeMV(slotINT) = ""
                ElseIf CType(s_item, BEST_LIB.zac.tZAC).tipo_zac = "A" Then
                    codeSLOT(slotINT) = "Z"
                    codeMV(slotINT) = ""
                End If

            ElseIf TypeOf s_item Is BEST_LIB.sac.tSAC Then
                Dim SAC_OBJ As BEST_LIB.sac.tSAC = s_item
                Dim slotStr As String = SAC_OBJ.fakeBus
                Dim slotINT As Integer = slotStr.Split(":")(2)
                codeSLOT(slotINT) = "S"
                codeMV(slotINT) = ""
            ElseIf TypeOf s_item Is BEST_LIB.mml.tMML Then
                Dim MML_OBJ As BEST_LIB.mml.tMML = s_item
                Dim slotStr As String = MML_OBJ.fakeBus
                Dim slotINT As Integer = slotStr.Split(":")(2)
                codeSLOT(slotINT) = "M"
                ' codeMV stays Nothing for a tMML without en_mvl, so its MVL picture is hidden
                ' below.
                If CType(s_item, BEST_LIB.mml.tMML).en_mvl = True Then
                    codeMV(slotINT) = "MV"
                End If
            End If

        Next

        ' Only PictureBoxes are scanned. The names are split on "_", so "SLOT_3" gives prefix SLOT
        ' and number 3, and "MVL_5" gives prefix MVL and number 5.
        For Each slot_obj As PictureBox In SLOT_GRP.Controls.OfType(Of PictureBox)()
            splt_out = slot_obj.Name.Split("_")
            slot_prefix = splt_out(0)
            If slot_prefix = "SLOT" Then
                Dim slot_num As Integer = splt_out(1)
                slot_obj.Image = selSLOTIMG(codeSLOT(slot_num))
            End If
            If slot_prefix = "MVL" Then
                Dim slot_num As Integer = splt_out(1)
                slot_obj.Image = selSLOTIMG(codeMV(slot_num))
                ' An MVL picture is visible only when its slot holds a tMML with en_mvl set.
                If codeMV(slot_num) = "MV" Then
                    slot_obj.Visible = True
                Else
                    slot_obj.Visible = False
                End If
            End If

        Next

        'ABILITA-DISABILITA PULSANTI
        For k As Integer = 3 To 9
            ' Button k is enabled only when key k-1 exists. For example, SLOT_5_BUT becomes usable
            ' once slot 4 is filled; SLOT_2_BUT is left as it is.
            SLOT_GRP.Controls.Item(String.Format("SLOT_{0}_BUT", k)).Enabled = meECU.slot.ContainsKey(k - 1)
        Next


    End Sub

    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        Call saveState()
    End Sub

    ''' <summary>
    ''' Copies the EN_SPARE check into hasBCK before raising the event, so the receiver sees the
    ''' current checkbox state.
    ''' </summary>
    Public Sub saveState()
        meECU.hasBCK = EN_SPARE.Checked
        RaiseEvent result(DialogResult.OK, meECU)
    End Sub

#End Region

#Region "CONTEXTUAL MENU"

    ''' <summary>
    ''' Disables every item first, then enables by occupancy: modify and delete for a filled slot,
    ''' the two ZAC additions for an empty one. The menu text is "SLOT " plus the first two colon
    ''' fields of meECU.bus and the slot number, for example "SLOT 1:2:5". The click handlers parse
    ''' the slot number back from this text, so its format must stay.
    ''' </summary>
    Public Sub update_dropdown(ByVal slotINT As Integer)
        slotMOD.Enabled = False
        slotDEL.Enabled = False
        slotZACA.Enabled = False
        slotZACAB.Enabled = False
        slotMML.Enabled = False
        mnuSLOT.Text = "SLOT " & meECU.bus.Split(":")(0) & ":" & meECU.bus.Split(":")(1) & ":" & slotINT.ToString
        If meECU.slot.ContainsKey(slotINT) Then
            slotMOD.Enabled = True
            slotDEL.Enabled = True
        Else
            slotZACA.Enabled = True
            slotZACAB.Enabled = True

            ' MML addition is offered only for an odd slot whose preceding slot holds a tZAC. For
            ' example, slot 5 qualifies when slot 4 is a tZAC.
            If TypeOf meECU.slot(slotINT - 1) Is BEST_LIB.zac.tZAC And slotINT Mod 2 <> 0 Then
                slotMML.Enabled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs on MouseDown of any slot button. The number is the second "_" field of the name, so
    ''' SLOT_4_BUT gives 4.
    ''' </summary>
    Private Sub Slot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SLOT_3_BUT.MouseDown, _
                                                                           SLOT_4_BUT.MouseDown, _
                                                                           SLOT_2_BUT.MouseDown, _
                                                                           SLOT_5_BUT.MouseDown, _
                                                                           SLOT_6_BUT.MouseDown, _
                                                                           SLOT_7_BUT.MouseDown, _
                                                                           SLOT_8_BUT.MouseDown, _
                                                                           SLOT_9_BUT.MouseDown
        Dim slotINT As Integer
        slotINT = sender.Name.Split("_")(1)
        update_dropdown(slotINT)
        ' The menu is attached only long enough to show it at the cursor. It is detached
        ' afterwards, so the button never opens it by itself.
        CType(sender, Button).ContextMenuStrip = mnuSLOT
        CType(sender, Button).ContextMenuStrip.Show(MousePosition)
        CType(sender, Button).ContextMenuStrip = Nothing
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It reads the slot from the menu text, adds a tSAC there and opens its
    ''' editor.
    ''' </summary>
    Private Sub slotSAC_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim slotINT As Integer = sender.GetCurrentParent.Text.split(":")(2)
        BEST_LIB.Funzioni.addSAC(slotINT, meECU.slot, meECU.bus)
        Call edit_sac(slotINT)

    End Sub

    Private Sub slotZACA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotZACA.Click
        Dim slotINT As Integer = 0

        ' From the menu, the slot is the last colon field of the menu text; from any other sender,
        ' it is the last "_" field of the sender's name.
        If TypeOf sender Is ToolStripMenuItem Then
            slotINT = CType(sender, ToolStripMenuItem).GetCurrentParent.Text.ToString.Split(":").Last
        Else
            slotINT = sender.name.ToString.Split("_").Last
        End If

        ' The flag is raised around the add and edit, so edit_zac drops the new tZAC if its dialog
        ' is not confirmed.
        aggiungi_zac = True

        ' False asks addZAC for an "A" entry; slotZACAB_Click passes True for "AB".
        BEST_LIB.Funzioni.addZAC(slotINT, meECU.slot, meECU.bus, False)
        Call edit_zac(slotINT, False)

        aggiungi_zac = False
    End Sub

    Private Sub slotZACAB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotZACAB.Click

        Dim slotINT As Integer = 0

        If TypeOf sender Is ToolStripMenuItem Then
            slotINT = CType(sender, ToolStripMenuItem).GetCurrentParent.Text.ToString.Split(":").Last
        Else
            slotINT = sender.name.ToString.Split("_").Last
        End If

        aggiungi_zac = True
        BEST_LIB.Funzioni.addZAC(slotINT, meECU.slot, meECU.bus, True)
        Call edit_zac(slotINT, True)
        aggiungi_zac = False
    End Sub

    Private Sub slotMML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotMML.Click
        ' The slot is the third colon field of the menu text set by update_dropdown.
        Dim slotINT As Integer = sender.GetCurrentParent.Text.split(":")(2)
        aggiungi_mml = True
        BEST_LIB.Funzioni.addMML(slotINT, meECU.slot, meECU.bus)
        Call edit_mml(slotINT)
        aggiungi_mml = False
    End Sub

#Region "OBJ CONFIGS"

    ''' <summary>
    ''' Prepares the tZAC in slotINT before opening ZAC_CONFIG. tipo_zac follows abilitazione, and
    ''' abilita_box_mml is True only for even slots. On OK it stores the returned ZAC, the SAC and
    ''' the MML results in slotINT and slotINT+1. It always redraws and returns the dialog result.
    ''' </summary>
    Public Function zacCONFIG(ByVal slotINT As Integer, ByVal abilitazione As Boolean) As DialogResult
        Dim zacUNIT As BEST_LIB.zac.tZAC = CType(meECU.slot(slotINT), BEST_LIB.zac.tZAC)
        If abilitazione Then
            zacUNIT.tipo_zac = "AB"
        Else
            zacUNIT.tipo_zac = "A"
        End If
        If slotINT Mod 2 = 0 Then
            zacUNIT.abilita_box_mml = True
        Else
            zacUNIT.abilita_box_mml = False
        End If
        Dim sacUNIT As New BEST_LIB.sac.tSAC
        Dim mmlUNIT As New BEST_LIB.mml.tMML
        ' mmlUNIT is handed to meECU.GetNextMML with the slot number before the dialog receives
        ' it. It is also the reference for detecting a changed MML in scenario 3.
        meECU.GetNextMML(mmlUNIT, slotINT)
        Dim config As New ZAC_CONFIG(zacUNIT, sacUNIT, mmlUNIT)
        Dim result As DialogResult
        config.ShowDialog()
        result = config.DialogResult
        If result = DialogResult.OK Then
            ' The save button is flagged only when the returned ZAC differs from the one passed
            ' in.
            If Not zacUNIT.Equals(config.returnZac) Then
                ObjManager.update_save_button()
            End If
            meECU.slot.Remove(slotINT)
            meECU.slot.Add(slotINT, config.returnZac)
            ' hasBCK is forced on, and EN_SPARE checked, only when amp_ctrl changes to True.
            ' Switching amp_ctrl off leaves hasBCK as it was.
            If zacUNIT.amp_ctrl <> config.returnZac.amp_ctrl And config.returnZac.amp_ctrl Then
                meECU.hasBCK = config.returnZac.amp_ctrl
                EN_SPARE.Checked = meECU.hasBCK
            End If

            Dim sacOBJ As BEST_LIB.sac.tSAC = config.returnSac
            ' A SAC is written to slotINT+1 only when the dialog returned one with a non-empty
            ' name.
            If Not IsNothing(sacOBJ.name) And config.returnSac.name <> "" Then
                If Not config.returnSac.Equals(sacUNIT) Then
                    ObjManager.update_save_button()
                End If
                meECU.slot.Remove(slotINT + 1)
                meECU.slot.Add(slotINT + 1, config.returnSac)
            End If

            'CALCOLO MML

            If config.returnZac.en_mml And config.returnMml.name = "" And Not TypeOf meECU.slot(slotINT + 1) Is BEST_LIB.zac.tZAC And Not TypeOf meECU.slot(slotINT + 1) Is BEST_LIB.mml.tMML Then
                'scenario 1: aggiungi MML
                BEST_LIB.Funzioni.addMML(slotINT + 1, meECU.slot, meECU.bus)
                ' Scenario 1: en_mml is set, the dialog gave no MML name, and slotINT+1 holds
                ' neither a tZAC nor a tMML, so a new tMML is added there.
                ObjManager.update_save_button()

            ElseIf config.returnZac.en_mml And config.returnMml.name = "" And TypeOf meECU.slot(slotINT + 1) Is BEST_LIB.zac.tZAC Then
                'scenario 2: già occupato
                MessageBox.Show(BEST_LIB.Funzioni.GetMess(373), BEST_LIB.Funzioni.GetMess(374), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Scenario 2: slotINT+1 already holds a tZAC, so after the error message the ZAC
                ' is stored again with en_mml cleared. For example, tZAC in 4 and tZAC in 5 keeps
                ' slot 4 without MML.
                Dim zacTEMP As BEST_LIB.zac.tZAC = config.returnZac
                zacTEMP.en_mml = False
                meECU.slot.Remove(slotINT)
                meECU.slot.Add(slotINT, zacTEMP)

            ElseIf config.returnZac.en_mml And Not IsNothing(config.returnMml.name) And config.returnMml.name <> "" And Not TypeOf meECU.slot(slotINT + 1) Is BEST_LIB.zac.tZAC Then
                'scenario 3: modifica MML
                If Not config.returnMml.Equals(mmlUNIT) Then
                    ObjManager.update_save_button()
                End If
                ' Scenario 3: the named MML from the dialog replaces whatever is in slotINT+1.
                meECU.slot.Remove(slotINT + 1)
                meECU.slot.Add(slotINT + 1, config.returnMml)

            ElseIf config.returnZac.en_mml And Not IsNothing(config.returnMml.name) And config.returnMml.name <> "" And TypeOf meECU.slot(slotINT + 1) Is BEST_LIB.zac.tZAC Then
                'scenario 4: già occupato
                MessageBox.Show(BEST_LIB.Funzioni.GetMess(373), BEST_LIB.Funzioni.GetMess(374), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Scenario 4 mirrors scenario 2 for a named MML: slotINT+1 is a tZAC, so en_mml is
                ' cleared.
                Dim zacTEMP As BEST_LIB.zac.tZAC = config.returnZac
                zacTEMP.en_mml = False
                meECU.slot.Remove(slotINT)
                meECU.slot.Add(slotINT, zacTEMP)

            ElseIf Not config.returnZac.en_mml And config.returnZac.abilita_box_mml Then
                'scenario 5: tolgo mml
                If TypeOf meECU.slot(slotINT + 1) Is BEST_LIB.mml.tMML And slotINT + 2 = 10 Then
                    'se SLOT 10 è MML lo elimino obbligatoriamente
                    Call BEST_LIB.Funzioni.delSLOT(slotINT + 1, meECU.slot)
                    ' Scenario 5: en_mml was switched off on an even slot. When slotINT is 8, a
                    ' tMML in slot 9 is deleted without further checks.
                    ObjManager.update_save_button()
                ElseIf TypeOf meECU.slot(slotINT + 1) Is BEST_LIB.mml.tMML And slotINT + 2 < 10 And Not TypeOf meECU.slot(slotINT + 2) Is BEST_LIB.zac.tZAC Then
                    Call BEST_LIB.Funzioni.delSLOT(slotINT + 1, meECU.slot)
                    ' Below that, the tMML in slotINT+1 is deleted only when slotINT+2 is not a
                    ' tZAC.
                    ObjManager.update_save_button()
                ElseIf TypeOf meECU.slot(slotINT + 1) Is BEST_LIB.mml.tMML And slotINT + 2 < 10 And TypeOf meECU.slot(slotINT + 2) Is BEST_LIB.zac.tZAC Then
                    'scenario 6: non posso togliere MML
                    MessageBox.Show(BEST_LIB.Funzioni.GetMess(375), _
                                    BEST_LIB.Funzioni.GetMess(376), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Scenario 6: a tZAC follows the tMML, for example tZAC 4, tMML 5, tZAC 6. The
                    ' MML stays, and the ZAC is stored with en_mml forced back to True.
                    Dim zacTEMP As BEST_LIB.zac.tZAC = config.returnZac
                    zacTEMP.en_mml = True
                    meECU.slot.Remove(slotINT)
                    meECU.slot.Add(slotINT, zacTEMP)

                End If

            End If

            'END CALCOLO MML

        End If
        ' Disposal happens only after every return value has been read. The redraw runs on any
        ' dialog result.
        config.Dispose()
        Call populate_slot()
        Return result
    End Function

    ''' <summary>
    ''' OK updates the project. Cancelling a freshly added ZAC removes its slot and then updates.
    ''' Cancelling an edit of an existing ZAC restores the project's copy of the ECU.
    ''' </summary>
    Public Sub edit_zac(ByVal slotINT As Integer, ByVal abilitazione_seconda_linea As Boolean)
        Dim result As DialogResult = zacCONFIG(slotINT, abilitazione_seconda_linea)
        If result = DialogResult.OK Then
            BEST_LIB.Funzioni.ProjMan.update_ecu_proj(meECU)
        ElseIf aggiungi_zac = True Then
            meECU.slot.Remove(slotINT)
            BEST_LIB.Funzioni.ProjMan.update_ecu_proj(meECU)
        Else
            BEST_LIB.Funzioni.ProjMan.restore_ecu_proj(meECU)
        End If
    End Sub

    ''' <summary>
    ''' OK updates the project; any other result restores the project's copy of the ECU.
    ''' </summary>
    Public Sub edit_sac(ByVal slotINT As Integer)
        Dim result As DialogResult = sacCONFIG(slotINT)
        If result = DialogResult.OK Then
            BEST_LIB.Funzioni.ProjMan.update_ecu_proj(meECU)
        Else
            BEST_LIB.Funzioni.ProjMan.restore_ecu_proj(meECU)
        End If
    End Sub

    Public Sub edit_mml(ByVal slotINT As Integer)
        Dim result As DialogResult = mmlCONFIG(slotINT)
        If result = DialogResult.OK Then
            BEST_LIB.Funzioni.ProjMan.update_ecu_proj(meECU)
        Else
            ' A cancelled new tMML is removed and the project updated. Exit Sub skips the restore
            ' used for cancelled edits.
            If aggiungi_mml Then
                meECU.slot.Remove(slotINT)
                BEST_LIB.Funzioni.ProjMan.update_ecu_proj(meECU)
                Exit Sub
            End If
            BEST_LIB.Funzioni.ProjMan.restore_ecu_proj(meECU)
        End If
    End Sub

    ''' <summary>
    ''' slotINT is untyped. prevZACa is passed to GetPrevZAC for this slot, and SAC_CONFIG edits
    ''' both objects. The ZAC in slotINT-1 is rewritten only when its auto_vol changed.
    ''' </summary>
    Public Function sacCONFIG(ByVal slotINT) As DialogResult
        Dim sacUNIT As BEST_LIB.sac.tSAC = meECU.slot(slotINT)
        Dim prevZACa As New BEST_LIB.zac.tZAC
        meECU.GetPrevZAC(prevZACa, slotINT)
        Dim config As New SAC_CONFIG(sacUNIT, prevZACa)
        config.ShowDialog()
        Dim result As DialogResult = config.DialogResult
        If result = DialogResult.OK Then
            If Not sacUNIT.Equals(config.getSAC) Then
                ObjManager.update_save_button()
            End If
            meECU.slot.Remove(slotINT)
            meECU.slot.Add(slotINT, config.getSAC)
            If config.getZAC.auto_vol <> prevZACa.auto_vol Then
                meECU.slot.Remove(slotINT - 1)
                meECU.slot.Add(slotINT - 1, config.getZAC)
            End If
        End If
        config.Dispose()
        Call populate_slot()
        Return result
    End Function

    ''' <summary>
    ''' Same pattern as sacCONFIG for a tMML. The preceding ZAC is rewritten only when the dialog
    ''' changed its en_mml.
    ''' </summary>
    Public Function mmlCONFIG(ByVal slotINT) As DialogResult
        Dim mmlUNIT As BEST_LIB.mml.tMML = meECU.slot(slotINT)
        Dim prevZACa As New BEST_LIB.zac.tZAC
        meECU.GetPrevZAC(prevZACa, slotINT)
        Dim config As New MML_CONFIG(mmlUNIT, prevZACa)
        config.ShowDialog()
        Dim result As DialogResult = config.DialogResult
        If result = DialogResult.OK Then
            If Not mmlUNIT.Equals(config.getMML) Then
                ObjManager.update_save_button()
            End If
            meECU.slot.Remove(slotINT)
            meECU.slot.Add(slotINT, config.getMML)
            If config.getZAC.en_mml <> prevZACa.en_mml Then
                meECU.slot.Remove(slotINT - 1)
                meECU.slot.Add(slotINT - 1, config.getZAC)
            End If
        End If
        config.Dispose()
        Call populate_slot()
        Return result
    End Function

    ''' <summary>
    ''' Codes come from populate_slot. Any other value, including Nothing and "", gives the
    ''' empty-slot image.
    ''' </summary>
    Public Function selSLOTIMG(ByVal imGSTR As String) As Image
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
            Case Else
                Return My.Resources.SLOT_VUOTO
        End Select
    End Function

#End Region

    ''' <summary>
    ''' From the menu, the slot comes from the menu text. When slotCLICK passes a PictureBox named
    ''' like "SLOT_6", it comes from the last "_" field instead. A tZAC opens with its "AB" state as
    ''' the second-line flag.
    ''' </summary>
    Private Sub slotMOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotMOD.Click
        Dim slotINT As Integer = 0

        If TypeOf sender Is ToolStripMenuItem Then
            slotINT = CType(sender, ToolStripMenuItem).GetCurrentParent.Text.ToString.Split(":").Last
        Else
            slotINT = sender.name.ToString.Split("_").Last
        End If

        If meECU.slot.ContainsKey(slotINT) Then
            If TypeOf meECU.slot(slotINT) Is BEST_LIB.zac.tZAC Then
                If CType(meECU.slot(slotINT), BEST_LIB.zac.tZAC).tipo_zac = "AB" Then
                    edit_zac(slotINT, True)
                Else
                    edit_zac(slotINT, False)
                End If


            ElseIf TypeOf meECU.slot(slotINT) Is BEST_LIB.sac.tSAC Then
                Call edit_sac(slotINT)
            ElseIf TypeOf meECU.slot(slotINT) Is BEST_LIB.mml.tMML Then
                Call edit_mml(slotINT)
            End If
        End If
    End Sub

    Private Sub slotDEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles slotDEL.Click
        ' The slot is the third colon field of the menu text.
        Dim Bslot As Integer = sender.GetCurrentParent.Text.split(":")(2)
        ' The type is read before deletion, because the entry is gone afterwards.
        Dim isMML As Boolean = (TypeOf meECU.slot(Bslot) Is BEST_LIB.mml.tMML)

        ' Deletion is allowed only when the next slot is empty or this is slot 10; otherwise
        ' message 282 is shown.
        If Not meECU.slot.ContainsKey(Bslot + 1) Or Bslot = 10 Then
            Dim resP As Boolean = BEST_LIB.Funzioni.delSLOT(Bslot, meECU.slot)
            If resP Then
                If isMML Then
                    Dim zacUNIT As New BEST_LIB.zac.tZAC
                    ' After a tMML is removed, the preceding ZAC is fetched, has en_mml cleared,
                    ' and is written back to Bslot-1.
                    meECU.GetPrevZAC(zacUNIT, Bslot)
                    zacUNIT.en_mml = False
                    meECU.slot.Remove(Bslot - 1)
                    meECU.slot.Add(Bslot - 1, zacUNIT)
                End If
                ObjManager.update_save_button()
            End If
        Else
            MsgBox(BEST_LIB.Funzioni.GetMess(282), MsgBoxStyle.Critical)
        End If
        Call populate_slot()
    End Sub

    Private Sub CANC_BUT_Click(sender As System.Object, e As System.EventArgs) Handles CANC_BUT.Click
        ' Unlike saveState, EN_SPARE is not copied into hasBCK.
        RaiseEvent result(DialogResult.Abort, meECU)
    End Sub

    Private Sub slotCLICK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SLOT_2.DoubleClick, _
                                                                                             SLOT_3.DoubleClick, _
                                                                                             SLOT_4.DoubleClick, _
                                                                                             SLOT_5.DoubleClick, _
                                                                                             SLOT_6.DoubleClick, _
                                                                                             SLOT_7.DoubleClick, _
                                                                                             SLOT_8.DoubleClick, _
                                                                                             SLOT_9.DoubleClick
        ' Val reads only the last character of the name, so SLOT_7 gives 7. This works because the
        ' handled pictures run from 2 to 9.
        Dim slotINT As Integer = Val(sender.name.ToString.ToCharArray.Last)
        update_dropdown(slotINT)
        ' update_dropdown enables slotMOD only for a filled slot, so a double-click on an empty
        ' slot does nothing.
        If slotMOD.Enabled Then
            slotMOD_Click(sender, e)
        End If
    End Sub



#End Region

End Class
