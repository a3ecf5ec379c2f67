' Links the main editor window to the project model held in ProjMan: the host form hands over its
' tree, panels and toolbar buttons through the set_ methods, and the other members then work on
' those stored references. populate_tree rebuilds the navigation tree from ProjMan.
' show_selected_control turns the selected node into a configuration control inside ObjectCtl and
' subscribes the matching get_*cfg_result handler to its result event. That handler commits or
' restores the project data, rebuilds the tree and reselects the root. The create_/remove_ methods
' place device panels in Area, and save_current_positions reads their locations back into ProjMan.
' setbinaryevent loads four binary tables from binDIR into lists of fixed-size byte records, which
' other code reads and replaces through the get_file_/set_file_ pairs.
Imports BEST_LIB.Funzioni
Imports BEST_LIB.slu
Imports BEST_LIB.ecu
Imports BEST_LIB.kbd
Imports BEST_LIB.project
Imports BEST_LIB.info
Imports BEST_LIB.BEST_H

Public Class objects

    ''' <summary>
    ''' Nothing until set_save_button is called; update_save_button and disable_save_button skip
    ''' their work while it is unset.
    ''' </summary>
    Private saveBUT As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Canvas that holds the SLU, ECU and keyboard panels; every create_, remove_ and position
    ''' method works on its Controls collection.
    ''' </summary>
    Private Area As System.Windows.Forms.Panel
    ''' <summary>
    ''' Cast to BEST_MAIN by unlock_buttons, so the form registered here must be of that type.
    ''' </summary>
    Private MainForm As System.Windows.Forms.Form
    Private LisTree As System.Windows.Forms.TreeView
    ''' <summary>
    ''' Host for the single configuration control shown by show_selected_control; its contents are
    ''' replaced on each selection.
    ''' </summary>
    Private ObjectCtl As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each list element is one fixed-length record cut from a table file: 32 bytes for PE and
    ''' ADDR, 16 for SRC and 4 for DAB. The lists stay Nothing until setbinaryevent runs.
    ''' </summary>
    Private file_pe As List(Of Byte())
    Private file_addr As List(Of Byte())
    Private file_src As List(Of Byte())
    Private file_dab As List(Of Byte())
    Private tbtnOnline As System.Windows.Forms.ToolStripSplitButton

    ''' <summary>
    ''' Needs set_online_button to have been called first, or tbtnOnline is Nothing; it also
    ''' refreshes the shared serialID through ask_serial each time the button state changes.
    ''' </summary>
    Public Sub update_usb_button(newState As Boolean)

        Me.tbtnOnline.Enabled = newState
        serialID = ask_serial()

    End Sub

    ''' <summary>
    ''' The form's Owner must be a preMain, as set by start_best's caller, or the cast throws; the
    ''' owner is shown again and told to refresh through re_show.
    ''' </summary>
    Public Sub close_best_main(ByRef frmMain As System.Windows.Forms.Form)

        frmMain.Owner.Show()
        frmMain.Visible = True
        CType(frmMain.Owner, preMain).re_show()

    End Sub

    ''' <summary>
    ''' Setting Owner before Show is what lets close_best_main find the launching form later.
    ''' </summary>
    Public Sub start_best(ByVal infoP As System.IO.FileInfo, ByRef preForm As System.Windows.Forms.Form)

        Dim tmpForm As BEST_MAIN

        tmpForm = New BEST_MAIN(infoP)
        tmpForm.Owner = preForm
        tmpForm.Show()

    End Sub

    Public Sub set_online_button(ByRef btn As System.Windows.Forms.ToolStripSplitButton)

        tbtnOnline = btn

    End Sub

    Public Sub set_obj_ctl(ByRef objctl As System.Windows.Forms.Panel)

        ObjectCtl = objctl

    End Sub

    Public Sub set_list_tree(ByRef lstree As System.Windows.Forms.TreeView)

        LisTree = lstree

    End Sub

    ''' <summary>
    ''' Relies on set_main_form having registered a BEST_MAIN; the "TUTTI" key is passed unchanged
    ''' to its change method.
    ''' </summary>
    Public Sub unlock_buttons()

        CType(MainForm, BEST_MAIN).change("TUTTI", True)

        CType(MainForm, BEST_MAIN).areaBAM.Enabled = True
        CType(MainForm, BEST_MAIN).OBJ_CFG.Enabled = True

    End Sub

    Public Sub set_main_form(ByRef frm As System.Windows.Forms.Form)

        MainForm = frm

    End Sub

    ''' <summary>
    ''' Appends txt to a fixed title prefix; get_infocfg_result calls it with the project name after
    ''' an accepted edit.
    ''' </summary>
    Public Sub set_main_caption(ByVal txt As String)

        Me.MainForm.Text = "Software Programmer Audio Evac ( Ver. 1.13 ) - " + txt
    End Sub

    Public Sub set_save_button(ByRef btn As System.Windows.Forms.ToolStripButton)

        saveBUT = btn

    End Sub

    Public Sub set_area_panel(ByRef best_area As System.Windows.Forms.Panel)

        Area = best_area

    End Sub

    ''' <summary>
    ''' Location is relative to Area's parent, so callers get the canvas offset in parent
    ''' coordinates.
    ''' </summary>
    Public Function get_area_offset() As Point
        Return Area.Location
    End Function

    ''' <summary>
    ''' Called at the end of every populate_tree, so any tree rebuild after an edit, commit or
    ''' cancel leaves the save button enabled.
    ''' </summary>
    Public Sub update_save_button()

        ' The guard reads the field through Globals.ObjManager, so it expects that global to refer
        ' to this same instance.
        If Not (IsNothing(Globals.ObjManager.saveBUT)) Then
            saveBUT.Enabled = True
        End If

    End Sub

    Public Sub disable_save_button()

        If Not (IsNothing(Globals.ObjManager.saveBUT)) Then
            saveBUT.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Control.Scale halves the size and location when small is set, and Location is then
    ''' reassigned from the configuration, so the panel keeps its stored coordinates unscaled while
    ''' its size shrinks.
    ''' </summary>
    Public Sub create_slu_pan(ByRef sluCFG As tSLU, small As Boolean)

        Dim tmpSLUP As SLU_PAN
        Dim resDialog As DialogResult = DialogResult.OK

        tmpSLUP = New SLU_PAN(sluCFG)

        ' stack_new_ecu looks the SLU panel up by this fixed key.
        tmpSLUP.Name = "MainSLU"
        tmpSLUP.Enabled = True

        If (small) Then
            tmpSLUP.Scale(New SizeF(0.5, 0.5))
        End If

        tmpSLUP.Location = New Point(sluCFG.xPOS, sluCFG.yPOS)

        tmpSLUP.updatePAN()

        Area.Controls.Add(tmpSLUP)

    End Sub

    ''' <summary>
    ''' The control key is "ECU_" plus the integer after the first colon in ecuCFG.bus; a bus of
    ''' "1:3" gives "ECU_3". A bus value with no colon makes Split return one element and the index
    ''' throws.
    ''' </summary>
    Public Sub create_ecu_pan(ByRef ecuCFG As tECU, isNew As Boolean, small As Boolean)
        Dim tmpECUP As ECU_PAN

        tmpECUP = New ECU_PAN(ecuCFG)

        tmpECUP.Name = "ECU_" & CInt(ecuCFG.bus.Split(":")(1))
        tmpECUP.Enabled = True

        If (small) Then
            tmpECUP.Scale(New SizeF(0.5, 0.5))
        End If

        tmpECUP.Location = New Point(ecuCFG.xPOS, ecuCFG.yPOS)

        tmpECUP.updatePAN()

        ' A new ECU ignores its stored coordinates and is placed under the panel chosen by
        ' stack_new_ecu, which runs before this panel joins Area.
        If (isNew) Then
            tmpECUP.Location = stack_new_ecu()
        End If

        Area.Controls.Add(tmpECUP)

    End Sub

    ''' <summary>
    ''' The key rebuilds the "K" plus uniqueID name from create_kbd_pan; RemoveByKey does nothing
    ''' when no control has that key.
    ''' </summary>
    Public Sub remove_kbd_pan(ByVal kbdCFG As tKBD)

        Area.Controls.RemoveByKey("K" & kbdCFG.uniqueID)

    End Sub

    ''' <summary>
    ''' String concatenation binds more loosely than addition, so the number is ecu_count + 1: with
    ''' a count of 2 this removes "ECU_3".
    ''' </summary>
    Public Sub remove_ecu_pan()

        Area.Controls.RemoveByKey("ECU_" & ProjMan.ecu_count + 1)

    End Sub

    ''' <summary>
    ''' theKBD is typed Object, so Name, Scale, Location and update_panel are bound late at run time
    ''' against whichever panel class was chosen. Any keyboard type not listed exits without adding
    ''' anything.
    ''' </summary>
    Public Sub create_kbd_pan(ByVal kbdCFG As tKBD, small As Boolean)

        Dim theKBD As Object
        theKBD = New Object

        If (kbdCFG.type = KbdType.vKBD1) Then
            theKBD = New KBD1_PAN(kbdCFG)
        ElseIf (kbdCFG.type = KbdType.vKBD7) Then
            theKBD = New KBD6_PAN(kbdCFG)
        ElseIf (kbdCFG.type = KbdType.vKBDD) Then
            theKBD = New KBDD_PAN(kbdCFG)
        ElseIf (kbdCFG.type = KbdType.vKBDVFF) Then
            theKBD = New KBDVFF_PAN(kbdCFG)
        ElseIf (kbdCFG.type = KbdType.vKBDVVFP) Then
            theKBD = New KBDVVFP_PAN(kbdCFG)
        Else
            Exit Sub
        End If

        theKBD.Name = "K" & kbdCFG.uniqueID

        If (small) Then
            theKBD.Scale(New SizeF(0.5, 0.5))
        End If

        theKBD.Location = New Point(kbdCFG.xPOS, kbdCFG.yPOS)
        theKBD.update_panel()
        Area.Controls.Add(theKBD)
        ' Keeps the keyboard above the SLU and ECU panels already in Area.
        CType(theKBD, Control).BringToFront()

    End Sub

    ''' <summary>
    ''' Collects one SLU position, a list of ECU positions and a 256-entry keyboard table from the
    ''' panels now in Area, then hands all three to ProjMan.update_positions in one call.
    ''' </summary>
    Public Sub save_current_positions()
        Dim sluPOS As Integer() = {0, 0}


        Dim ecuPOS As List(Of Integer())

        Dim kbdPOS As List(Of Integer())

        Dim tmpKBD As Integer() = {0, 0}

        ecuPOS = New List(Of Integer())
        kbdPOS = New List(Of Integer())
        ' Pre-filling 256 zero pairs lets each keyboard overwrite its own slot by index; untouched
        ' slots stay {0, 0}.
        For i As Integer = 0 To 255
            kbdPOS.Add({0, 0})
        Next

        For Each Control As Control In Area.Controls

            If (TypeOf Control Is SLU_PAN) Then
                ' Only the X coordinate is kept; the SLU's Y is always stored as 0.
                sluPOS = {Control.Location.X, 0}

            ElseIf (TypeOf Control Is ECU_PAN) Then
                ' The list index is the number in the control name minus 2. The stored Y ignores
                ' the panel's actual Y and stacks panels by height: "ECU_3" with height 100 gives
                ' index 1 and Y 200.
                Dim ecuIDX As Integer = CType(CInt(Control.Name.Split("_")(1)) - 2, Integer)
                Dim ecuPOSY As Integer = (ecuIDX + 1) * (Control.Size.Height)

                ' List.Insert accepts an index only from 0 to the current count, so the ECU panels
                ' must be enumerated in an order that keeps ecuIDX within that range.
                ecuPOS.Insert(ecuIDX, {Control.Location.X, ecuPOSY})

            ElseIf (TypeOf Control Is KBD1_PAN Or TypeOf Control Is KBD6_PAN Or TypeOf Control Is KBDD_PAN Or TypeOf Control Is KBDVFF_PAN Or TypeOf Control Is KBDVVFP_PAN) Then
                Dim tmpKBD_CFG As tKBD

                tmpKBD_CFG = ProjMan.get_kbd(CLng(Control.Name.TrimStart("K")))
                ' The slot is bus * 128 + id; bus 1 with id 5 gives slot 133, inside the 256
                ' pre-filled entries.
                tmpKBD = {CType(tmpKBD_CFG.bus * 128, Integer) + CType(tmpKBD_CFG.id, Integer), 0}
                ' RemoveAt followed by Insert at the same index replaces the entry and keeps the
                ' list length at 256.
                kbdPOS.RemoveAt(CType(tmpKBD(0), Integer))

                If (Control.Location.Y >= 0) Then
                    kbdPOS.Insert(CType(tmpKBD(0), Integer), {Control.Location.X, Control.Location.Y})
                Else
                    ' A panel dragged above the canvas top (negative Y) is stored with its height
                    ' as Y instead.
                    kbdPOS.Insert(CType(tmpKBD(0), Integer), {Control.Location.X, Control.Size.Height})
                End If

            End If

        Next

        ProjMan.update_positions(sluPOS, ecuPOS, kbdPOS)

    End Sub

    ''' <summary>
    ''' Result handler for all keyboard configuration controls: OK commits the edited copy, and any
    ''' other result asks ProjMan to restore it. The tree is then rebuilt and the root selected
    ''' again, because populate_tree clears all nodes and the old selection with them.
    ''' </summary>
    Public Sub get_kbdcfg_result(result As System.Windows.Forms.DialogResult, ByVal meKBD As tKBD)

        If (result = Windows.Forms.DialogResult.OK) Then
            ProjMan.update_kbd_proj(meKBD)
        Else
            ProjMan.restore_kbd_proj(meKBD)
        End If

        Me.populate_tree()
        Me.LisTree.SelectedNode = Me.LisTree.Nodes("RADIX_NODE")

    End Sub

    ''' <summary>
    ''' Only OK changes anything; there is no restore path for project info, and the window caption
    ''' follows the new project name.
    ''' </summary>
    Public Sub get_infocfg_result(result As System.Windows.Forms.DialogResult, ByVal meINFO As tINFO)

        If (result = Windows.Forms.DialogResult.OK) Then
            ProjMan.project_info = meINFO
            Globals.ObjManager.set_main_caption(meINFO.projname)
        End If

        Me.populate_tree()
        Me.LisTree.SelectedNode = Me.LisTree.Nodes("RADIX_NODE")

    End Sub

    Public Sub get_slucfg_result(result As System.Windows.Forms.DialogResult, ByVal meSLU As tSLU)

        If (result = Windows.Forms.DialogResult.OK) Then
            ProjMan.update_slu_proj(meSLU)
        Else
            ProjMan.restore_slu_proj(meSLU)
        End If

        Me.populate_tree()
        Me.LisTree.SelectedNode = Me.LisTree.Nodes("RADIX_NODE")

    End Sub

    Public Sub get_ecucfg_result(result As System.Windows.Forms.DialogResult, ByVal meECU As tECU)

        If (result = Windows.Forms.DialogResult.OK) Then
            ProjMan.update_ecu_proj(meECU)
        Else
            ProjMan.restore_ecu_proj(meECU)
        End If

        Me.populate_tree()
        Me.LisTree.SelectedNode = Me.LisTree.Nodes("RADIX_NODE")

    End Sub

    ''' <summary>
    ''' The ZAC passed alongside the SAC comes from GetPrevZAC in show_selected_control, so
    ''' accepting saves both together; any other result leaves ProjMan untouched.
    ''' </summary>
    Public Sub get_saccfg_result(result As System.Windows.Forms.DialogResult, ByVal mesac As BEST_LIB.sac.tSAC, ByVal mezac As BEST_LIB.zac.tZAC)

        If (result = Windows.Forms.DialogResult.OK) Then
            ProjMan.save_sac(mesac)
            ProjMan.save_zac(mezac)
        End If

        Me.populate_tree()
        Me.LisTree.SelectedNode = Me.LisTree.Nodes("RADIX_NODE")

    End Sub

    Public Sub get_mmlcfg_result(result As System.Windows.Forms.DialogResult, ByVal memml As BEST_LIB.mml.tMML, ByVal mezac As BEST_LIB.zac.tZAC)

        If (result = Windows.Forms.DialogResult.OK) Then
            ProjMan.save_mml(memml)
            ProjMan.save_zac(mezac)
        End If

        Me.populate_tree()
        Me.LisTree.SelectedNode = Me.LisTree.Nodes("RADIX_NODE")

    End Sub

    ''' <summary>
    ''' The SAC and MML arguments may be the blank objects created in show_selected_control, so each
    ''' is saved only when it carries a non-empty name.
    ''' </summary>
    Public Sub get_zaccfg_result(result As System.Windows.Forms.DialogResult, ByVal mezac As BEST_LIB.zac.tZAC, ByVal mesac As BEST_LIB.sac.tSAC, ByVal memml As BEST_LIB.mml.tMML)

        If (result = Windows.Forms.DialogResult.OK) Then
            ProjMan.save_zac(mezac)
            If (Not IsNothing(mesac.name) And Not (mesac.name = "")) Then ProjMan.save_sac(mesac)
            If (Not IsNothing(memml.name) And Not (memml.name = "")) Then ProjMan.save_mml(memml)
        End If

        Me.populate_tree()
        Me.LisTree.SelectedNode = Me.LisTree.Nodes("RADIX_NODE")

    End Sub

    ''' <summary>
    ''' Clears ObjectCtl, then decides what to show from the node Name assigned by populate_tree:
    ''' "SLU", "RADIX_NODE", "ECU_n", "Zn" under the SLU or an ECU, and "K" plus a keyboard
    ''' uniqueID. Names that match none, such as the keyboard bus branches, leave the panel empty.
    ''' </summary>
    Public Sub show_selected_control(ByVal selNode As TreeNode)
        Dim tmpINFO As tINFO
        Dim INFOPAN As INFOCFG_CTL
        Dim tmpECU As tECU
        Dim ECUPAN As ECUCFG_CTL
        Dim busStr As String
        Dim tmpSLU As tSLU
        Dim tmpMML As BEST_LIB.mml.tMML
        Dim ZACPAN As ZACCFG_CTL
        Dim tmpSAC As BEST_LIB.sac.tSAC
        Dim tmpZAC As BEST_LIB.zac.tZAC
        Dim SACPAN As SACCFG_CTL
        Dim prevZAC As BEST_LIB.zac.tZAC
        Dim MMLPAN As MMLCFG_CTL
        Dim tmpsluMML As BEST_LIB.mml.tMML
        Dim tmpsluSAC As BEST_LIB.sac.tSAC
        Dim tmpsluprevZAC As BEST_LIB.zac.tZAC

        If Not (selNode Is Nothing) Then

            ' Disposing a child removes it from its parent's collection, so the count drops each
            ' pass and the loop ends; Clear after it finds nothing left.
            Do While Me.ObjectCtl.Controls.Count > 0
                Me.ObjectCtl.Controls(0).Dispose()
            Loop
            Me.ObjectCtl.Controls.Clear()

            If (selNode.Name = "SLU") Then
                Dim SLUPAN As SLUCFG_CTL

                SLUPAN = New SLUCFG_CTL(ProjMan.slu)
                Me.ObjectCtl.Controls.Add(SLUPAN)
                AddHandler SLUPAN.result, AddressOf get_slucfg_result

            ElseIf (selNode.Name = "RADIX_NODE") Then
                tmpINFO = New tINFO
                ProjMan.get_project_info(tmpINFO)

                ' The third argument passes whether ObjectCtl is currently disabled.
                INFOPAN = New INFOCFG_CTL(tmpINFO, False, Not (ObjectCtl.Enabled))
                Me.ObjectCtl.Controls.Add(INFOPAN)
                AddHandler INFOPAN.result, AddressOf get_infocfg_result

            ElseIf (selNode.Name.StartsWith("ECU_")) Then
                busStr = selNode.Name.Split("_")(1)
                tmpECU = ProjMan.get_ecu(busStr)
                ECUPAN = New ECUCFG_CTL(tmpECU)
                Me.ObjectCtl.Controls.Add(ECUPAN)
                AddHandler ECUPAN.result, AddressOf get_ecucfg_result

            ElseIf (selNode.Name.StartsWith("Z")) Then

                Dim tmpParentName As String = selNode.Parent.Name
                Dim isSLU As Boolean = (tmpParentName = "SLU")
                ' The slot index is the number after "Z", 2 to 7 for SLU nodes. The parent node
                ' decides whether the SLU or an ECU owns the slot.
                Dim slotIDX As Integer = CInt(selNode.Name.Replace("Z", ""))

                If (isSLU) Then
                    tmpSLU = ProjMan.slu

                    ' For a ZAC slot a blank SAC and a blank MML are created, and only the MML is
                    ' filled by GetNextMML; both go to the ZAC control and return through
                    ' get_zaccfg_result.
                    If (TypeOf tmpSLU.slot(slotIDX) Is BEST_LIB.zac.tZAC) Then
                        tmpsluSAC = New BEST_LIB.sac.tSAC
                        tmpsluMML = New BEST_LIB.mml.tMML

                        tmpSLU.GetNextMML(tmpsluMML, slotIDX)

                        ZACPAN = New ZACCFG_CTL(CType(tmpSLU.slot(slotIDX), BEST_LIB.zac.tZAC), tmpsluSAC, tmpsluMML)
                        ZACPAN.Location = Area.Location
                        Me.ObjectCtl.Controls.Add(ZACPAN)
                        AddHandler ZACPAN.result, AddressOf get_zaccfg_result


                    ElseIf (TypeOf tmpSLU.slot(slotIDX) Is BEST_LIB.sac.tSAC) Then
                        ' SAC and MML slots get a fresh ZAC filled by GetPrevZAC so their control
                        ' can show and save the zone they follow.
                        tmpsluprevZAC = New BEST_LIB.zac.tZAC
                        tmpSLU.GetPrevZAC(tmpsluprevZAC, slotIDX)

                        SACPAN = New SACCFG_CTL(CType(tmpSLU.slot(slotIDX), BEST_LIB.sac.tSAC), tmpsluprevZAC)
                        SACPAN.Location = Area.Location
                        Me.ObjectCtl.Controls.Add(SACPAN)
                        AddHandler SACPAN.result, AddressOf get_saccfg_result

                    ElseIf (TypeOf tmpSLU.slot(slotIDX) Is BEST_LIB.mml.tMML) Then

                        tmpsluprevZAC = New BEST_LIB.zac.tZAC
                        tmpSLU.GetPrevZAC(tmpsluprevZAC, slotIDX)
                        MMLPAN = New MMLCFG_CTL(CType(tmpSLU.slot(slotIDX), BEST_LIB.mml.tMML), tmpsluprevZAC)
                        MMLPAN.Location = Area.Location
                        Me.ObjectCtl.Controls.Add(MMLPAN)
                        AddHandler MMLPAN.result, AddressOf get_mmlcfg_result

                    End If
                ElseIf (tmpParentName.StartsWith("ECU_")) Then


                    ' The parent name holds the 0-based ECU index written by populate_tree, not
                    ' the bus number used in create_ecu_pan names.
                    Dim ecuINDEX As Integer = CInt(tmpParentName.Split("_")(1))
                    tmpECU = ProjMan.get_ecu(ecuINDEX)

                    If (TypeOf tmpECU.slot(slotIDX) Is BEST_LIB.zac.tZAC) Then
                        tmpSAC = New BEST_LIB.sac.tSAC
                        tmpMML = New BEST_LIB.mml.tMML

                        tmpECU.GetNextMML(tmpMML, slotIDX)
                        ZACPAN = New ZACCFG_CTL(CType(tmpECU.slot(slotIDX), BEST_LIB.zac.tZAC), tmpSAC, tmpMML)
                        ZACPAN.Location = Area.Location
                        Me.ObjectCtl.Controls.Add(ZACPAN)
                        AddHandler ZACPAN.result, AddressOf get_zaccfg_result

                    ElseIf (TypeOf tmpECU.slot(slotIDX) Is BEST_LIB.sac.tSAC) Then

                        tmpZAC = New BEST_LIB.zac.tZAC
                        tmpECU.GetPrevZAC(tmpZAC, slotIDX)

                        SACPAN = New SACCFG_CTL(CType(tmpECU.slot(slotIDX), BEST_LIB.sac.tSAC), tmpZAC)
                        SACPAN.Location = Area.Location
                        Me.ObjectCtl.Controls.Add(SACPAN)
                        AddHandler SACPAN.result, AddressOf get_saccfg_result

                    ElseIf (TypeOf tmpECU.slot(slotIDX) Is BEST_LIB.mml.tMML) Then
                        prevZAC = New BEST_LIB.zac.tZAC
                        tmpECU.GetPrevZAC(prevZAC, slotIDX)

                        MMLPAN = New MMLCFG_CTL(CType(tmpECU.slot(slotIDX), BEST_LIB.mml.tMML), prevZAC)
                        MMLPAN.Location = Area.Location
                        Me.ObjectCtl.Controls.Add(MMLPAN)
                        AddHandler MMLPAN.result, AddressOf get_mmlcfg_result

                    End If

                End If
            ElseIf (selNode.Name.StartsWith("K")) Then
                Dim meKBD As tKBD
                Dim tmUniq As String
                Dim K1PAN As K1CFG_CTL
                Dim K6PAN As K6CFG_CTL
                Dim KDPAN As KDCFG_CTL

                ' Removes every "K" in the name, leaving the uniqueID text that ProjMan.get_kbd
                ' looks up.
                tmUniq = selNode.Name.Replace("K", "")
                meKBD = ProjMan.get_kbd(tmUniq)

                Select Case meKBD.type
                    Case KbdType.vKBD1
                        K1PAN = New K1CFG_CTL(meKBD)
                        Me.ObjectCtl.Controls.Add(K1PAN)
                        AddHandler K1PAN.result, AddressOf get_kbdcfg_result
                    Case KbdType.vKBD7
                        K6PAN = New K6CFG_CTL(meKBD)
                        Me.ObjectCtl.Controls.Add(K6PAN)
                        AddHandler K6PAN.result, AddressOf get_kbdcfg_result
                    ' The digital and both VVF keyboard types share one configuration control.
                    Case KbdType.vKBDD, KbdType.vKBDVVFP, KbdType.vKBDVFF
                        KDPAN = New KDCFG_CTL(meKBD)
                        Me.ObjectCtl.Controls.Add(KDPAN)
                        AddHandler KDPAN.result, AddressOf get_kbdcfg_result
                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from ProjMan on each call, so any per-node expansion or selection is
    ''' lost. The root node is keyed "RADIX_NODE" and every other lookup in the class depends on
    ''' that key.
    ''' </summary>
    Public Sub populate_tree()
        Dim tmpINFO As tINFO
        Dim tmpSLU As tSLU
        Dim parentSLU_ZDEVICES As TreeNode
        Dim tmpECU As tECU
        Dim KBD0BRANCH As TreeNode
        Dim KBD1BRANCH As TreeNode
        Dim tmpKBDnode As TreeNode
        Dim ithKbd As tKBD
        Dim tmpKBD As tKBD
        Dim ZNODE As TreeNode
        ' SLU slots are shown from index 2 up to this bound, which makes six slot nodes, Z2 to Z7.
        Dim sitesZAlength As Integer = 7

        Me.LisTree.Nodes.Clear()

        tmpINFO = New tINFO
        ProjMan.get_project_info(tmpINFO)
        Me.LisTree.Nodes.Add("RADIX_NODE", tmpINFO.projname)

        'SLU
        tmpSLU = ProjMan.slu
        parentSLU_ZDEVICES = New TreeNode(GetMess(143))
        parentSLU_ZDEVICES.Name = "SLU"

        For i As Integer = 2 To sitesZAlength
            ZNODE = New TreeNode
            With ZNODE
                .Name = "Z" & i.ToString
                ' Each slot is labelled with the name of the ZAC, SAC or MML it holds; a slot
                ' holding none of these gets message 212.
                If (TypeOf tmpSLU.slot(i) Is BEST_LIB.zac.tZAC) Then
                    Dim tmpZAC As BEST_LIB.zac.tZAC
                    tmpZAC = CType(tmpSLU.slot(i), BEST_LIB.zac.tZAC)
                    .Text = tmpZAC.name
                ElseIf (TypeOf tmpSLU.slot(i) Is BEST_LIB.sac.tSAC) Then
                    Dim tmpSAC As BEST_LIB.sac.tSAC
                    tmpSAC = CType(tmpSLU.slot(i), BEST_LIB.sac.tSAC)
                    .Text = tmpSAC.name
                ElseIf (TypeOf tmpSLU.slot(i) Is BEST_LIB.mml.tMML) Then
                    Dim tmpMML As BEST_LIB.mml.tMML
                    tmpMML = CType(tmpSLU.slot(i), BEST_LIB.mml.tMML)
                    .Text = tmpMML.name
                Else
                    .Text = GetMess(212)
                End If
            End With
            parentSLU_ZDEVICES.Nodes.Add(ZNODE)
            parentSLU_ZDEVICES.Expand()

        Next
        LisTree.Nodes("RADIX_NODE").Nodes.Add(parentSLU_ZDEVICES)

        If (Not (ProjMan.ecu_count = 0)) Then 'ci sono devices ?
            For i As Integer = 0 To ProjMan.ecu_count - 1
                Dim ECUNODE As TreeNode
                ' The visible label counts from 1 while the node key counts from 0, so "… 1" is
                ' keyed "ECU_0".
                ECUNODE = New TreeNode(GetMess(182) & " " & (i + 1).ToString)
                ECUNODE.Name = "ECU_" & i.ToString
                tmpECU = ProjMan.get_ecu(i)

                ' Slot keys are read from 2 to Count + 1, which assumes the dictionary keys are
                ' contiguous from 2; four entries give Z2 to Z5.
                For j As Integer = 2 To (tmpECU.slot.Values.Count + 1)
                    ZNODE = New TreeNode
                    With ZNODE
                        .Name = "Z" & j.ToString
                        If (TypeOf tmpECU.slot(j) Is BEST_LIB.zac.tZAC) Then
                            Dim tmpZAC As BEST_LIB.zac.tZAC
                            tmpZAC = CType(tmpECU.slot(j), BEST_LIB.zac.tZAC)
                            .Text = tmpZAC.name
                        ElseIf (TypeOf tmpECU.slot(j) Is BEST_LIB.sac.tSAC) Then
                            Dim tmpSAC As BEST_LIB.sac.tSAC
                            tmpSAC = CType(tmpECU.slot(j), BEST_LIB.sac.tSAC)
                            .Text = tmpSAC.name
                        ElseIf (TypeOf tmpECU.slot(j) Is BEST_LIB.mml.tMML) Then
                            Dim tmpMML As BEST_LIB.mml.tMML
                            tmpMML = CType(tmpECU.slot(j), BEST_LIB.mml.tMML)
                            .Text = tmpMML.name
                        Else
                            .Text = GetMess(212)
                        End If
                    End With
                    ECUNODE.Nodes.Add(ZNODE)
                    ECUNODE.Expand()
                Next
                LisTree.Nodes("RADIX_NODE").Nodes.Add(ECUNODE)
            Next

        End If

        KBD0BRANCH = New TreeNode(GetMess(134) & " BUS 0")
        KBD0BRANCH.Name = "BRANCH_KBD_0"
        ' Keyboards are split across two passes by their bus string; a keyboard whose bus is
        ' neither "0" nor "1" appears in no branch.
        For i As Integer = 0 To ProjMan.kbds.Count - 1
            ithKbd = CType(ProjMan.kbds(i), BEST_LIB.kbd.tKBD)
            tmpKBDnode = New TreeNode

            If (ithKbd.bus = "0") Then
                With tmpKBDnode
                    .Name = "K" & ithKbd.uniqueID
                    ' A type not listed leaves the node text empty, although the node is still
                    ' added under its "K" key.
                    Select Case ithKbd.type
                        Case KbdType.vKBD1
                            .Text = GetMess(102) & " 1 - " & ithKbd.name
                        Case KbdType.vKBD7
                            .Text = GetMess(102) & " 7- " & ithKbd.name
                        Case KbdType.vKBDD
                            .Text = GetMess(102) & " Digitale - " & ithKbd.name
                        Case KbdType.vKBDVFF
                            .Text = GetMess(102) & " VVF - " & ithKbd.name
                        Case KbdType.vKBDVVFP
                            .Text = GetMess(102) & " VVFP - " & ithKbd.name
                    End Select
                End With
                KBD0BRANCH.Nodes.Add(tmpKBDnode)
                KBD0BRANCH.Expand()
            End If
        Next
        Me.LisTree.Nodes("RADIX_NODE").Nodes.Add(KBD0BRANCH)

        KBD1BRANCH = New TreeNode(GetMess(134) & " BUS 1")
        KBD1BRANCH.Name = "BRANCH_KBD_1"
        For j As Integer = 0 To ProjMan.kbds.Count - 1
            tmpKBD = CType(ProjMan.kbds(j), BEST_LIB.kbd.tKBD)
            tmpKBDnode = New TreeNode

            If (tmpKBD.bus = "1") Then
                With tmpKBDnode
                    .Name = "K" & tmpKBD.uniqueID
                    Select Case tmpKBD.type
                        Case KbdType.vKBD1
                            .Text = GetMess(102) & " 1 - " & tmpKBD.name
                        Case KbdType.vKBD7
                            .Text = GetMess(102) & " 7- " & tmpKBD.name
                        Case KbdType.vKBDD
                            .Text = GetMess(102) & " Digitale - " & tmpKBD.name
                        Case KbdType.vKBDVFF
                            .Text = GetMess(102) & " VVF - " & tmpKBD.name
                        Case KbdType.vKBDVVFP
                            .Text = GetMess(102) & " VVFP - " & tmpKBD.name
                    End Select
                End With
                KBD1BRANCH.Nodes.Add(tmpKBDnode)
                KBD1BRANCH.Expand()
            End If
        Next
        Me.LisTree.Nodes("RADIX_NODE").Nodes.Add(KBD1BRANCH)

        Me.LisTree.ExpandAll()

        Globals.ObjManager.update_save_button()
    End Sub

    ''' <summary>
    ''' Replaces all four lists with new empty ones and fills them from fixed file names in binDIR;
    ''' a missing file simply leaves its list empty.
    ''' </summary>
    Public Sub setbinaryevent()

        file_pe = New List(Of Byte())
        file_addr = New List(Of Byte())
        file_src = New List(Of Byte())
        file_dab = New List(Of Byte())

        fillPE(binDIR.FullName & "\tabPE.bin")
        fillADDR(binDIR.FullName & "\tabADDR.bin")
        fillSRC(binDIR.FullName & "\tabSRC.bin")
        fillDAB(binDIR.FullName & "\tabDAB.bin")

    End Sub

    ''' <summary>
    ''' Needs setbinaryevent to have created the lists first, or Clear is called on Nothing.
    ''' </summary>
    Public Sub initListBinary()

        file_pe.Clear()
        file_addr.Clear()
        file_src.Clear()
        file_dab.Clear()

    End Sub

    ''' <summary>
    ''' Reads the whole file in one call and cuts it into 32-byte records appended to file_pe.
    ''' Trailing bytes short of a full record are dropped: a 70-byte file yields 2 records and loses
    ''' the last 6. An empty file adds nothing. Records are appended, so a second call without
    ''' clearing duplicates them.
    ''' </summary>
    Public Sub fillPE(ByVal _path As String)

        Dim infoF As System.IO.FileInfo
        Dim fs As System.IO.FileStream
        Dim size As Long
        Dim fileArray() As Byte
        Dim ElemList As Integer
        Dim ElemArr As Integer
        Dim i As Integer, split_index As Integer
        Dim arrBYT() As Byte

        If (System.IO.File.Exists(_path)) Then
            infoF = New System.IO.FileInfo(_path)
            fs = infoF.OpenRead
            Try
            size = fs.Length

            If (size > 0) Then
                'dinensiona il vettore
                ReDim fileArray(size - 1)
                'leggi dati
                fs.Read(fileArray, 0, CInt(size))
                fs.Close()

                ElemList = CInt(size \ 32)

                For i = 0 To ElemList - 1
                    split_index = i * 32
                    ElemArr = split_index + 31

                    'dinensiona il vettore temporaneo
                    ReDim arrBYT(31)

                    For j As Integer = split_index To ElemArr

                        arrBYT(j - split_index) = fileArray(j)

                    Next

                    file_pe.Add(arrBYT)
                Next
            End If
            Finally
                fs.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Returns the stored list itself, so changes made by the caller change this object's table.
    ''' </summary>
    Public Function get_file_pe() As List(Of Byte())

        Return file_pe

    End Function

    ''' <summary>
    ''' Replaces the stored reference; later fills append to the list passed in.
    ''' </summary>
    Public Sub set_file_pe(nuova_lista As List(Of Byte()))

        file_pe = nuova_lista

    End Sub

    ''' <summary>
    ''' Same layout as fillPE: 32-byte records appended to file_addr, with any remainder under 32
    ''' bytes ignored.
    ''' </summary>
    Public Sub fillADDR(ByVal _path As String)

        Dim infoF As System.IO.FileInfo
        Dim fs As System.IO.FileStream
        Dim size As Long
        Dim fileArray() As Byte
        Dim ElemList As Integer
        Dim ElemArr As Integer
        Dim i As Integer, split_index As Integer
        Dim arrBYT() As Byte

        If (System.IO.File.Exists(_path)) Then
            infoF = New System.IO.FileInfo(_path)
            fs = infoF.OpenRead
            Try
            size = fs.Length

            If (size > 0) Then
                'dinensiona il vettore
                ReDim fileArray(size - 1)
                'leggi dati
                fs.Read(fileArray, 0, CInt(size))
                fs.Close()

                ElemList = CInt(size \ 32)

                For i = 0 To ElemList - 1
                    split_index = i * 32
                    ElemArr = split_index + 31

                    'dinensiona il vettore temporaneo
                    ReDim arrBYT(31)

                    For j As Integer = split_index To ElemArr

                        arrBYT(j - split_index) = fileArray(j)

                    Next

                    file_addr.Add(arrBYT)
                Next
            End If
            Finally
                fs.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Returns the live list, not a copy.
    ''' </summary>
    Public Function get_file_addr() As List(Of Byte())

        Return file_addr

    End Function

    Public Sub set_file_addr(nuova_lista As List(Of Byte()))

        file_addr = nuova_lista

    End Sub

    ''' <summary>
    ''' Records here are 16 bytes; a 40-byte file gives 2 records and drops 8 bytes.
    ''' </summary>
    Public Sub fillSRC(ByVal _path As String)

        Dim infoF As System.IO.FileInfo
        Dim fs As System.IO.FileStream
        Dim size As Long
        Dim fileArray() As Byte
        Dim ElemList As Integer
        Dim ElemArr As Integer
        Dim i As Integer, split_index As Integer
        Dim arrBYT() As Byte

        If (System.IO.File.Exists(_path)) Then
            infoF = New System.IO.FileInfo(_path)
            fs = infoF.OpenRead
            Try
            size = fs.Length

            If (size > 0) Then
                'dinensiona il vettore
                ReDim fileArray(size - 1)
                'leggi dati
                fs.Read(fileArray, 0, CInt(size))
                fs.Close()

                ElemList = CInt(size \ 16)

                For i = 0 To ElemList - 1
                    split_index = i * 16
                    ElemArr = split_index + 15

                    'dinensiona il vettore temporaneo
                    ReDim arrBYT(15)

                    For j As Integer = split_index To ElemArr

                        arrBYT(j - split_index) = fileArray(j)

                    Next

                    file_src.Add(arrBYT)
                Next
            End If
            Finally
                fs.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Returns the live list, not a copy.
    ''' </summary>
    Public Function get_file_src() As List(Of Byte())

        Return file_src

    End Function

    Public Sub set_file_src(nuova_lista As List(Of Byte()))

        file_src = nuova_lista

    End Sub

    ''' <summary>
    ''' Records here are 4 bytes; a 10-byte file gives 2 records and drops the last 2.
    ''' </summary>
    Public Sub fillDAB(ByVal _path As String)

        Dim infoF As System.IO.FileInfo
        Dim fs As System.IO.FileStream
        Dim size As Long
        Dim fileArray() As Byte
        Dim ElemList As Integer
        Dim ElemArr As Integer
        Dim i As Integer, split_index As Integer
        Dim arrBYT() As Byte

        If (System.IO.File.Exists(_path)) Then
            infoF = New System.IO.FileInfo(_path)
            fs = infoF.OpenRead
            Try
            size = fs.Length

            If (size > 0) Then
                'dinensiona il vettore
                ReDim fileArray(size - 1)
                'leggi dati
                fs.Read(fileArray, 0, CInt(size))
                fs.Close()

                ElemList = CInt(size \ 4)

                For i = 0 To ElemList - 1
                    split_index = i * 4
                    ElemArr = split_index + 3

                    'dinensiona il vettore temporaneo
                    ReDim arrBYT(3)

                    For j As Integer = split_index To ElemArr

                        arrBYT(j - split_index) = fileArray(j)

                    Next

                    file_dab.Add(arrBYT)
                Next
            End If
            Finally
                fs.Close()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Returns the live list, not a copy.
    ''' </summary>
    Public Function get_file_dab() As List(Of Byte())

        Return file_dab

    End Function

    Public Sub set_file_dab(nuova_lista As List(Of Byte()))

        file_dab = nuova_lista

    End Sub

    ''' <summary>
    ''' Works out where a newly created ECU panel goes: directly under the SLU panel when ProjMan
    ''' reports one ECU, otherwise under the panel keyed "ECU_" plus the count if it exists. An SLU
    ''' at (10, 20) with height 150 gives (10, 170). If no matching panel is found the result stays
    ''' at (0, 0).
    ''' </summary>
    Private Function stack_new_ecu() As Point
        Dim ecuCont As Integer
        Dim ecuName As String
        Dim returnPoint As Point

        returnPoint = New Point

        ecuCont = ProjMan.ecu_count
        ecuName = "ECU_" & ecuCont.ToString

        If (ecuCont = 1) Then
            ' Assumes create_slu_pan has already added "MainSLU"; otherwise the lookup returns
            ' Nothing and the cast member access throws.
            returnPoint.X = CType(Area.Controls("MainSLU"), SLU_PAN).Location.X
            returnPoint.Y = CType(Area.Controls("MainSLU"), SLU_PAN).Location.Y + CType(Area.Controls("MainSLU"), SLU_PAN).Height
        Else
            If (Area.Controls.ContainsKey(ecuName)) Then
                returnPoint.X = CType(Area.Controls(ecuName), ECU_PAN).Location.X
                returnPoint.Y = CType(Area.Controls(ecuName), ECU_PAN).Location.Y + CType(Area.Controls(ecuName), ECU_PAN).Height

            End If
        End If

        Return returnPoint

    End Function

End Class
