' Keeps references to the main form's drawing area, object tree, configuration panel and toolbar
' buttons, and uses them to draw device panels, rebuild the project tree from Funzioni.ProjMan,
' and show the configuration control that matches the selected tree node. Each configuration
' control raises a result event. One of the get_*_result handlers receives it, commits or restores
' the edited item in the project, rebuilds the tree and reselects the root node. The set_* methods
' have to run first, because most other methods dereference the stored form, panels, tree or
' buttons. The class also loads four binary tables from Funzioni.binDIR into lists of fixed-size
' byte records, which are read and replaced through get/set pairs.
Imports BEST_LIB
Public Class objects
    Dim saveBUT As ToolStripButton
    ''' <summary>
    ''' Holds the SLU, ECU and keyboard panels, and other methods find them again by Name:
    ''' "MainSLU", "ECU_n" and "K" followed by the keyboard's uniqueID.
    ''' </summary>
    Dim Area As Panel
    Dim MainForm As Form
    ''' <summary>
    ''' The node names set in populate_tree ("RADIX_NODE", "SLU", "ECU_n", "Zn", "K" plus uniqueID)
    ''' are the keys that show_selected_control dispatches on.
    ''' </summary>
    Dim LisTree As TreeView
    ''' <summary>
    ''' After show_selected_control has run, this panel holds at most one configuration control,
    ''' because every call empties it before adding anything.
    ''' </summary>
    Dim ObjectCtl As Panel
    ''' <summary>
    ''' These four lists stay Nothing until setbinaryevent creates them, so initListBinary and the
    ''' fill methods depend on that call having happened first.
    ''' </summary>
    Private file_pe As List(Of Byte())
    Private file_addr As List(Of Byte())
    Private file_src As List(Of Byte())
    Private file_dab As List(Of Byte())
    Private tbtnOnline As ToolStripSplitButton


#Region "GLOBALE"
    ''' <summary>
    ''' Funzioni.serialID is refreshed through Funzioni.ask_serial on every call, whether the button
    ''' is being enabled or disabled.
    ''' </summary>
    Public Sub update_usb_button(ByVal newState As Boolean)
        tbtnOnline.Enabled = newState
        Funzioni.serialID = Funzioni.ask_serial
    End Sub
    ''' <summary>
    ''' The owner must be a preMain. A different owner type makes the cast throw, and a form with no
    ''' owner fails already at Owner.Show.
    ''' </summary>
    Public Sub close_best_main(ByRef frmMain As Form)
        frmMain.Owner.Show()
        frmMain.Visible = True
        CType(frmMain.Owner, preMain).re_show()
    End Sub
    ''' <summary>
    ''' Making preForm the owner is the link that close_best_main later follows when it casts the
    ''' owner back to preMain.
    ''' </summary>
    Public Sub start_best(ByVal infoP As IO.FileInfo, ByRef preForm As Form)
        Dim meForm = New BEST_MAIN(infoP)
        meForm.Owner = preForm
        meForm.Show()

    End Sub
    Public Sub set_online_button(ByRef btn As ToolStripSplitButton)
        tbtnOnline = btn
    End Sub
    Public Sub set_obj_ctl(ByRef objctl As Panel)
        ObjectCtl = objctl
    End Sub
    Public Sub set_list_tree(ByRef lstree As TreeView)
        LisTree = lstree
    End Sub
    ''' <summary>
    ''' Casts MainForm to BEST_MAIN, so set_main_form must already have been given a BEST_MAIN.
    ''' </summary>
    Public Sub unlock_buttons()
        CType(MainForm, BEST_MAIN).change("TUTTI", True)
        CType(MainForm, BEST_MAIN).areaBAM.Enabled = True
        CType(MainForm, BEST_MAIN).OBJ_CFG.Enabled = True
    End Sub
    Public Sub set_main_form(ByRef frm As Form)
        MainForm = frm
    End Sub
    ''' <summary>
    ''' get_infocfg_result calls this with the project name, so the title always ends with the
    ''' current project name after the info dialog is confirmed.
    ''' </summary>
    Public Sub set_main_caption(ByVal txt As String)
        MainForm.Text = "Software Programmer Audio Evac ( Ver. 1.20.2 ) - " & txt
    End Sub
    Public Sub set_save_button(ByRef btn As ToolStripButton)
        saveBUT = btn
    End Sub
    Public Sub set_area_panel(ByRef best_area As Panel)
        Area = best_area
    End Sub
    Public Function get_area_offset() As Point
        get_area_offset = Area.Location
    End Function
    ''' <summary>
    ''' populate_tree calls this at the end of every rebuild, so any change that refreshes the tree
    ''' leaves saving enabled.
    ''' </summary>
    Public Sub update_save_button()
        If Not IsNothing(ObjManager.saveBUT) Then saveBUT.Enabled = True
    End Sub
    Public Sub disable_save_button()
        If Not IsNothing(ObjManager.saveBUT) Then saveBUT.Enabled = False
    End Sub
    ''' <summary>
    ''' The name "MainSLU" is the key that stack_new_ecu uses to stack the first ECU under this
    ''' panel. Scale also moves a control, so Location is assigned afterwards to keep the stored
    ''' xPOS/yPOS unchanged while only the size is halved.
    ''' </summary>
    Public Sub create_slu_pan(ByRef sluCFG As slu.tSLU, ByVal small As Boolean)
        Dim meSLUPan As New SLU_PAN(sluCFG)
        meSLUPan.Name = "MainSLU"
        meSLUPan.Enabled = True
        If small Then meSLUPan.Scale(New SizeF(0.5, 0.5))
        meSLUPan.Location = New Point(sluCFG.xPOS, sluCFG.yPOS)
        meSLUPan.updatePAN()
        Area.Controls.Add(meSLUPan)
    End Sub
    Public Sub create_ecu_pan(ByRef ecuCFG As ecu.tECU, ByVal isNew As Boolean, ByVal small As Boolean)

        Dim meECU_PAN As New ECU_PAN(ecuCFG)
        ' The panel name is the integer after the colon in bus, so "0:03" gives "ECU_3". A bus
        ' string with no colon makes the index throw.
        meECU_PAN.Name = "ECU_" & CStr(CInt(ecuCFG.bus.Split(":")(1)))
        meECU_PAN.Enabled = True
        If small Then meECU_PAN.Scale(New SizeF(0.5, 0.5))
        meECU_PAN.Location = New Point(ecuCFG.xPOS, ecuCFG.yPOS)
        meECU_PAN.updatePAN()
        ' For a new ECU, the stacked position replaces the stored position. It is applied after
        ' updatePAN, just before the panel is added to Area.
        If isNew Then meECU_PAN.Location = stack_new_ecu()
        Area.Controls.Add(meECU_PAN)

    End Sub
    ''' <summary>
    ''' Uses the same "K" plus uniqueID key as create_kbd_pan. RemoveByKey leaves Area unchanged
    ''' when no control has that key.
    ''' </summary>
    Public Sub remove_kbd_pan(ByVal kbdCFG As kbd.tKBD)
        Dim me_okey As String
        me_okey = "K" & CStr(kbdCFG.uniqueID)
        Area.Controls.RemoveByKey(me_okey)
        ' The keyboard has already left the project: the tree follows.
        populate_tree()
    End Sub
    ''' <summary>
    ''' Removes the panel named after one past the project's current ECU count. With ecu_count at 2,
    ''' it removes "ECU_3".
    ''' </summary>
    Public Sub remove_ecu_pan()
        Dim meECUPan As String
        meECUPan = "ECU_" & CStr(Funzioni.ProjMan.ecu_count + 1)
        Area.Controls.RemoveByKey(meECUPan)
    End Sub
    ''' <summary>
    ''' bestPan is typed Object, so Name, Scale, Location and update_panel are late-bound, and each
    ''' panel class must expose them. K13 and K4 both use ISP_1000_PAN. Any other type returns
    ''' without adding a panel.
    ''' </summary>
    Public Sub create_kbd_pan(ByVal kbdCFG As kbd.tKBD, ByVal small As Boolean)

        Dim bestPan As New Object
        Select Case kbdCFG.type
            Case BEST_H.KbdType.K1
                bestPan = New KBD1_PAN(kbdCFG)
            Case BEST_H.KbdType.K6
                bestPan = New KBD6_PAN(kbdCFG)
            Case BEST_H.KbdType.K8
                bestPan = New KBDD_PAN(kbdCFG)
            Case BEST_H.KbdType.K10
                bestPan = New KBDVFF_PAN(kbdCFG)
            Case BEST_H.KbdType.VVFP
                bestPan = New KBDVVFP_PAN(kbdCFG)
            Case BEST_H.KbdType.K13
                bestPan = New ISP_1000_PAN(kbdCFG)
            Case BEST_H.KbdType.K4
                bestPan = New ISP_1000_PAN(kbdCFG)
            Case Else
                Exit Sub
        End Select
        bestPan.Name = "K" & CStr(kbdCFG.uniqueID)

        If small Then bestPan.Scale(New SizeF(0.5, 0.5))
        bestPan.Location = New Point(kbdCFG.xPOS, kbdCFG.yPOS)
        bestPan.update_panel()
        Area.Controls.Add(bestPan)
        ' Raises the new keyboard panel above the panels already in Area, such as the SLU and ECU
        ' panels.
        CType(bestPan, Control).BringToFront()

    End Sub
    ''' <summary>
    ''' Collects the positions of every panel in Area and hands them to ProjMan.update_positions:
    ''' one pair for the SLU, a list for the ECUs, and a 256-slot list for keyboards.
    ''' </summary>
    Public Sub save_current_positions()
        Dim offsetXY As Integer()
        Dim offsetECU As New List(Of Integer())
        Dim offsetPeriph As New List(Of Integer())
        ReDim offsetXY(0 To 1)
        Dim kbd_count As Integer = 0
        ' The loop runs for kbd_count 0 through 255, adding 256 two-element zero arrays, so every
        ' keyboard slot exists before it is overwritten.
        Do
            Dim tmpKBD(1) As Integer
            offsetPeriph.Add(tmpKBD)
            kbd_count += 1
        Loop While kbd_count <= 255

        For Each bestPan As Control In Area.Controls
            If TypeOf bestPan Is SLU_PAN Then
                Dim new_Y As Integer
                new_Y = 0
                ' Only the X position of the SLU is kept; Y is always saved as 0.
                offsetXY = {bestPan.Location.X, new_Y}
            ElseIf TypeOf bestPan Is ECU_PAN Then
                Dim msgTMP As String()
                Dim new_Y As Integer
                Dim new_id As Integer
                ' The list index is the panel-name number minus 2, and Y is rebuilt from that
                ' index. For "ECU_3" with height 100, the index is 1 and Y is 200. Insert requires
                ' the index to be no larger than the list's current length, and a number below 2
                ' gives a negative index, which throws.
                msgTMP = bestPan.Name.Split("_")
                new_id = CInt(msgTMP(1)) - 2
                new_Y = (new_id + 1) * bestPan.Size.Height
                offsetECU.Insert(new_id, {bestPan.Location.X, new_Y})
            ElseIf TypeOf bestPan Is KBD1_PAN Or
                TypeOf bestPan Is KBD6_PAN Or
                TypeOf bestPan Is KBDD_PAN Or
                TypeOf bestPan Is KBDVFF_PAN Or
                TypeOf bestPan Is KBDVVFP_PAN Or
                TypeOf bestPan Is ISP_1000_PAN Then
                Dim kbdcfg As kbd.tKBD
                Dim offset_index As Integer
                ' The "K" prefix is stripped to get the uniqueID text that get_kbd takes.
                kbdcfg = Funzioni.ProjMan.get_kbd(bestPan.Name.TrimStart("K"))
                ' Bus 0 uses slots 0–127 and bus 1 uses slots 128–255. Bus 1 with id 5 gives slot
                ' 133. Bus and id outside those ranges fall outside the 256 slots.
                offset_index = CInt(128 * CInt(kbdcfg.bus) + CInt(kbdcfg.id))
                ' RemoveAt followed by Insert at the same index replaces the slot and keeps the
                ' list at 256 entries.
                offsetPeriph.RemoveAt(offset_index)
                ' A panel dragged above the top edge has its Y saved as its own height. For
                ' example, Y -20 with height 80 is stored as 80.
                If Not bestPan.Location.Y < 0 Then
                    offsetPeriph.Insert(offset_index, {bestPan.Location.X, bestPan.Location.Y})
                Else
                    offsetPeriph.Insert(offset_index, {bestPan.Location.X, bestPan.Size.Height})
                End If
            End If
        Next
        ' If Area holds no SLU panel, offsetXY stays at the zeros given by ReDim.
        Funzioni.ProjMan.update_positions(offsetXY, offsetECU, offsetPeriph)

    End Sub

#End Region
#Region "CONTROL RESULT"
    ''' <summary>
    ''' OK commits the edited keyboard to the project; any other result, such as Cancel, restores
    ''' it.
    ''' </summary>
    Public Sub get_kbdcfg_result(ByVal result As DialogResult, ByVal meKBD As kbd.tKBD)
        If result = Windows.Forms.DialogResult.OK Then
            Funzioni.ProjMan.update_kbd_proj(meKBD)
        Else
            Funzioni.ProjMan.restore_kbd_proj(meKBD)
        End If
        ' The keyboard's panel shows its name and address from the project again.
        Dim pan As Object = Area.Controls("K" & CStr(meKBD.uniqueID))
        ' update_panel is late-bound, and it is skipped when Area has no panel with that key.
        If pan IsNot Nothing Then pan.update_panel(True)
        populate_tree()
        LisTree.SelectedNode = LisTree.Nodes("RADIX_NODE")
    End Sub

    ''' <summary>
    ''' Only OK changes anything here. There is no restore path, because the project info is
    ''' replaced only on confirmation.
    ''' </summary>
    Public Sub get_infocfg_result(ByVal result As DialogResult, ByVal meINFO As info.tINFO)
        If result = Windows.Forms.DialogResult.OK Then
            Funzioni.ProjMan.project_info = meINFO
            ObjManager.set_main_caption(meINFO.projname)
        End If
        populate_tree()
        LisTree.SelectedNode = LisTree.Nodes("RADIX_NODE")
    End Sub

    ''' <summary>
    ''' Follows the same commit-or-restore pattern as the keyboard handler, applied to the SLU.
    ''' </summary>
    Public Sub get_slucfg_result(ByVal result As DialogResult, ByVal meSLU As slu.tSLU)
        If result = Windows.Forms.DialogResult.OK Then
            Funzioni.ProjMan.update_slu_proj(meSLU)
        Else
            Funzioni.ProjMan.restore_slu_proj(meSLU)
        End If
        populate_tree()
        LisTree.SelectedNode = LisTree.Nodes("RADIX_NODE")
    End Sub
    ''' <summary>
    ''' Follows the same commit-or-restore pattern, applied to the ECU being edited.
    ''' </summary>
    Public Sub get_ecucfg_result(ByVal result As DialogResult, ByVal meECU As ecu.tECU)
        If result = Windows.Forms.DialogResult.OK Then
            Funzioni.ProjMan.update_ecu_proj(meECU)
        Else
            Funzioni.ProjMan.restore_ecu_proj(meECU)
        End If
        populate_tree()
        LisTree.SelectedNode = LisTree.Nodes("RADIX_NODE")
    End Sub
    ''' <summary>
    ''' The ZAC saved together with the SAC is the preceding ZAC that show_selected_control filled
    ''' through GetPrevZAC. Any result other than OK saves nothing.
    ''' </summary>
    Public Sub get_saccfg_result(ByVal result As DialogResult, ByVal mesac As sac.tSAC, ByVal mezac As zac.tZAC)
        If result = Windows.Forms.DialogResult.OK Then
            Funzioni.ProjMan.save_sac(mesac)
            Funzioni.ProjMan.save_zac(mezac)
        End If
        populate_tree()
        LisTree.SelectedNode = LisTree.Nodes("RADIX_NODE")
    End Sub
    ''' <summary>
    ''' Same as the SAC handler: the MML is saved along with the preceding ZAC filled through
    ''' GetPrevZAC.
    ''' </summary>
    Public Sub get_mmlcfg_result(ByVal result As DialogResult, ByVal memml As mml.tMML, ByVal mezac As zac.tZAC)
        If result = Windows.Forms.DialogResult.OK Then
            Funzioni.ProjMan.save_mml(memml)
            Funzioni.ProjMan.save_zac(mezac)
        End If
        populate_tree()
        LisTree.SelectedNode = LisTree.Nodes("RADIX_NODE")
    End Sub
    ''' <summary>
    ''' The SAC and MML are saved only when they carry a name. show_selected_control passes an empty
    ''' SAC stub and the MML filled by GetNextMML, so normally only the MML can qualify.
    ''' </summary>
    Public Sub get_zaccfg_result(ByVal result As DialogResult, ByVal mezac As zac.tZAC, ByVal mesac As sac.tSAC, ByVal memml As mml.tMML)
        If result = Windows.Forms.DialogResult.OK Then
            Funzioni.ProjMan.save_zac(mezac)
            ' VB string comparison treats Nothing as equal to "", so the right-hand test alone
            ' already excludes both a missing name and an empty one.
            If Not IsNothing(mesac.name) And mesac.name <> "" Then Funzioni.ProjMan.save_sac(mesac)
            If Not IsNothing(memml.name) And memml.name <> "" Then Funzioni.ProjMan.save_mml(memml)
        End If
        populate_tree()
        LisTree.SelectedNode = LisTree.Nodes("RADIX_NODE")

    End Sub


#End Region

    ''' <summary>
    ''' Does nothing for a Nothing node. Otherwise it empties ObjectCtl and chooses a control from
    ''' the node's name. Names that match no branch, such as the "BRANCH_KBD_n" nodes, leave the
    ''' panel empty.
    ''' </summary>
    Public Sub show_selected_control(ByVal selNode As TreeNode)
        If Not selNode Is Nothing Then
            ' Disposing a control removes it from its parent's collection, so Count drops by one
            ' on each pass and the loop ends. Clear then empties whatever is left.
            Do While ObjectCtl.Controls.Count > 0
                ObjectCtl.Controls(0).Dispose()
            Loop
            ObjectCtl.Controls.Clear()
            If selNode.Name = "SLU" Then
                Dim sluCFG As New SLUCFG_CTL(Funzioni.ProjMan.slu)
                ObjectCtl.Controls.Add(sluCFG)
                AddHandler sluCFG.result, AddressOf get_slucfg_result
            ElseIf selNode.Name = "RADIX_NODE" Then
                Dim meINFO As New info.tINFO
                Funzioni.ProjMan.get_project_info(meINFO)
                ' The third argument is the inverse of ObjectCtl.Enabled, so a disabled panel gets
                ' an info control created with that flag set.
                Dim infoCFG As New INFOCFG_CTL(meINFO, False, Not (ObjectCtl.Enabled))

                ObjectCtl.Controls.Add(infoCFG)
                AddHandler infoCFG.result, AddressOf get_infocfg_result
            ElseIf selNode.Name.StartsWith("ECU_") Then
                Dim ecu_id As Integer
                Dim meECU_tmp As ecu.tECU
                Dim meECUCFG As ECUCFG_CTL
                ' The number after "ECU_" is the zero-based index that populate_tree gives ECU
                ' nodes, so it goes straight to get_ecu.
                ecu_id = CInt(selNode.Name.Split("_")(1))
                meECU_tmp = Funzioni.ProjMan.get_ecu(ecu_id)
                meECUCFG = New ECUCFG_CTL(meECU_tmp)
                ObjectCtl.Controls.Add(meECUCFG)
                AddHandler meECUCFG.result, AddressOf get_ecucfg_result
            ElseIf selNode.Name.StartsWith("Z") Then
                Dim parentNODE_tmp As String
                Dim zacposition As Integer
                Dim meZACCFG As ZACCFG_CTL
                Dim meSLUcfg As slu.tSLU
                Dim meSACcfg As SACCFG_CTL
                Dim meECUcfg As ecu.tECU
                Dim meMMLcfg As MMLCFG_CTL
                ' A "Z" node's parent decides whether the slot comes from the SLU or from an ECU.
                ' The digits after "Z" give the slot key, for example "Z4" gives slot 4.
                parentNODE_tmp = selNode.Parent.Name
                zacposition = CInt(selNode.Name.Replace("Z", ""))
                If parentNODE_tmp = "SLU" Then
                    meSLUcfg = Funzioni.ProjMan.slu
                    If TypeOf meSLUcfg.slot(zacposition) Is zac.tZAC Then

                        ' For a ZAC slot, the SAC stays an empty stub, and only the MML is filled
                        ' by GetNextMML from the slot's position.
                        Dim meSAC_STUB As New sac.tSAC
                        Dim meMML_STUB As New mml.tMML
                        meSLUcfg.GetNextMML(meMML_STUB, zacposition)

                        meZACCFG = New ZACCFG_CTL(CType(meSLUcfg.slot(zacposition), zac.tZAC), meSAC_STUB, meMML_STUB)
                        meZACCFG.Location = Area.Location
                        ObjectCtl.Controls.Add(meZACCFG)

                        AddHandler meZACCFG.result, AddressOf get_zaccfg_result
                    ElseIf TypeOf meSLUcfg.slot(zacposition) Is sac.tSAC Then
                        ' For a SAC or MML slot, the preceding ZAC is looked up so that it is
                        ' saved along with the item in the result handler.
                        Dim prevZAC_STUB As New zac.tZAC
                        meSLUcfg.GetPrevZAC(prevZAC_STUB, zacposition)

                        meSACcfg = New SACCFG_CTL(CType(meSLUcfg.slot(zacposition), sac.tSAC), prevZAC_STUB)
                        meSACcfg.Location = Area.Location
                        ObjectCtl.Controls.Add(meSACcfg)
                        AddHandler meSACcfg.result, AddressOf get_saccfg_result


                    ElseIf TypeOf meSLUcfg.slot(zacposition) Is mml.tMML Then
                        Dim prevZAC_STUB As New zac.tZAC
                        meSLUcfg.GetPrevZAC(prevZAC_STUB, zacposition)
                        meMMLcfg = New MMLCFG_CTL(CType(meSLUcfg.slot(zacposition), mml.tMML), prevZAC_STUB)
                        meMMLcfg.Location = Area.Location
                        ObjectCtl.Controls.Add(meMMLcfg)
                        AddHandler meMMLcfg.result, AddressOf get_mmlcfg_result

                    End If
                ElseIf parentNODE_tmp.StartsWith("ECU_") Then
                    Dim ecu_id As Integer
                    ecu_id = CInt(parentNODE_tmp.Split("_")(1))
                    meECUcfg = Funzioni.ProjMan.get_ecu(ecu_id)

                    ' Follows the same three-way slot dispatch as the SLU branch, applied to the
                    ' parent ECU's slots.
                    If TypeOf meECUcfg.slot(zacposition) Is zac.tZAC Then

                        Dim meSAC_STUB As New sac.tSAC
                        Dim meMML_STUB As New mml.tMML
                        meECUcfg.GetNextMML(meMML_STUB, zacposition)
                        meZACCFG = New ZACCFG_CTL(CType(meECUcfg.slot(zacposition), zac.tZAC), meSAC_STUB, meMML_STUB)
                        meZACCFG.Location = Area.Location
                        ObjectCtl.Controls.Add(meZACCFG)

                        AddHandler meZACCFG.result, AddressOf get_zaccfg_result
                    ElseIf TypeOf meECUcfg.slot(zacposition) Is sac.tSAC Then
                        Dim prevZAC_STUB As New zac.tZAC
                        meECUcfg.GetPrevZAC(prevZAC_STUB, zacposition)

                        meSACcfg = New SACCFG_CTL(CType(meECUcfg.slot(zacposition), sac.tSAC), prevZAC_STUB)
                        meSACcfg.Location = Area.Location
                        ObjectCtl.Controls.Add(meSACcfg)
                        AddHandler meSACcfg.result, AddressOf get_saccfg_result


                    ElseIf TypeOf meECUcfg.slot(zacposition) Is mml.tMML Then
                        Dim prevZAC_STUB As New zac.tZAC
                        meECUcfg.GetPrevZAC(prevZAC_STUB, zacposition)
                        meMMLcfg = New MMLCFG_CTL(CType(meECUcfg.slot(zacposition), mml.tMML), prevZAC_STUB)
                        meMMLcfg.Location = Area.Location
                        ObjectCtl.Controls.Add(meMMLcfg)
                        AddHandler meMMLcfg.result, AddressOf get_mmlcfg_result

                    End If
                End If
            ElseIf selNode.Name.StartsWith("K") Then
                Dim kbdID As String
                Dim kbdtype As BEST_H.KbdType
                Dim meKBDcfg As kbd.tKBD
                ' Removing "K" leaves the uniqueID text that get_kbd looks up.
                kbdID = selNode.Name.Replace("K", "")
                meKBDcfg = Funzioni.ProjMan.get_kbd(kbdID)
                kbdtype = meKBDcfg.type
                ' Only K1, K6 and K8 keyboards get a configuration control. Other types leave
                ' ObjectCtl empty.
                Select Case kbdtype
                    Case BEST_H.KbdType.K1
                        Dim k1cfg As K1CFG_CTL
                        k1cfg = New K1CFG_CTL(meKBDcfg)
                        ObjectCtl.Controls.Add(k1cfg)
                        AddHandler k1cfg.result, AddressOf get_kbdcfg_result

                    Case BEST_H.KbdType.K6
                        Dim k6cfg As K6CFG_CTL
                        k6cfg = New K6CFG_CTL(meKBDcfg)
                        ObjectCtl.Controls.Add(k6cfg)
                        AddHandler k6cfg.result, AddressOf get_kbdcfg_result

                    Case BEST_H.KbdType.K8
                        Dim kdcfg As KDCFG_CTL
                        kdcfg = New KDCFG_CTL(meKBDcfg)
                        ObjectCtl.Controls.Add(kdcfg)
                        AddHandler kdcfg.result, AddressOf get_kbdcfg_result

                    Case Else
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from the project. The root is "RADIX_NODE", labelled with the
    ''' project name, and under it come the SLU branch, one branch per ECU, and one keyboard branch
    ''' per bus.
    ''' </summary>
    Public Sub populate_tree()
        LisTree.Nodes.Clear()
        Dim info_res As New info.tINFO()
        Funzioni.ProjMan.get_project_info(info_res)
        LisTree.Nodes.Add("RADIX_NODE", info_res.projname)

        Dim meSLU As slu.tSLU
        meSLU = Funzioni.ProjMan.slu
        Dim sluNODE, kbdNODE0, kbdNODE1 As TreeNode
        sluNODE = New TreeNode(GetMess(143))
        sluNODE.Name = "SLU"

        ' The SLU branch always has six children, for slots 2 through 7. A slot that holds none of
        ' the three known types is labelled GetMess(212).
        For i As Integer = 2 To 7 Step 1
            Dim itemNODE As New TreeNode
            With itemNODE
                .Name = "Z" & i.ToString
                If TypeOf meSLU.slot(i) Is zac.tZAC Then
                    Dim meZAC As zac.tZAC
                    meZAC = CType(meSLU.slot(i), zac.tZAC)
                    .Text = meZAC.name
                ElseIf TypeOf meSLU.slot(i) Is sac.tSAC Then
                    Dim meSAC As sac.tSAC
                    meSAC = CType(meSLU.slot(i), sac.tSAC)
                    .Text = meSAC.name
                ElseIf TypeOf meSLU.slot(i) Is mml.tMML Then
                    Dim meMML As mml.tMML
                    meMML = CType(meSLU.slot(i), mml.tMML)
                    .Text = meMML.name
                Else
                    .Text = GetMess(212)
                End If
            End With
            sluNODE.Nodes.Add(itemNODE)
            sluNODE.Expand()
        Next
        LisTree.Nodes("RADIX_NODE").Nodes.Add(sluNODE)

        ' ECU nodes are named with a zero-based index but labelled from 1, so "ECU_0" reads as
        ' number 1. With ecu_count 0, no ECU branch is added.
        For ecu_id As Integer = 0 To Funzioni.ProjMan.ecu_count - 1 Step 1
            Dim ecuNODE As New TreeNode(GetMess(182) & " " & CStr(ecu_id + 1))
            ecuNODE.Name = "ECU_" & CStr(ecu_id)
            Dim meECU As ecu.tECU
            meECU = Funzioni.ProjMan.get_ecu(ecu_id)

            ' Slot keys run from 2 to the slot count plus 1, so an ECU with six slots is read at
            ' keys 2 through 7.
            For zac_id As Integer = 2 To meECU.slot.Values.Count + 1 Step 1
                Dim itemNODE As New TreeNode
                With itemNODE
                    .Name = "Z" & zac_id.ToString
                    If TypeOf meECU.slot(zac_id) Is zac.tZAC Then
                        Dim meZAC As zac.tZAC
                        meZAC = CType(meECU.slot(zac_id), zac.tZAC)
                        .Text = meZAC.name
                    ElseIf TypeOf meECU.slot(zac_id) Is sac.tSAC Then
                        Dim meSAC As sac.tSAC
                        meSAC = CType(meECU.slot(zac_id), sac.tSAC)
                        .Text = meSAC.name
                    ElseIf TypeOf meECU.slot(zac_id) Is mml.tMML Then
                        Dim meMML As mml.tMML
                        meMML = CType(meECU.slot(zac_id), mml.tMML)
                        .Text = meMML.name

                    Else
                        .Text = GetMess(212)
                    End If

                End With
                ecuNODE.Nodes.Add(itemNODE)
                ecuNODE.Expand()
            Next
            LisTree.Nodes("RADIX_NODE").Nodes.Add(ecuNODE)
        Next

        kbdNODE0 = New TreeNode(GetMess(134) & " BUS 0")
        kbdNODE0.Name = "BRANCH_KBD_0"
        ' A node is built for every keyboard, but only keyboards whose bus is "0" are added. A
        ' type not listed keeps its name and gets no text.
        For i As Integer = 0 To Funzioni.ProjMan.kbds.Count - 1 Step 1
            Dim me_kbd As kbd.tKBD
            me_kbd = Funzioni.ProjMan.kbds(i)
            Dim itemNODE As New TreeNode
            If me_kbd.bus = "0" Then
                With itemNODE
                    .Name = "K" & CStr(me_kbd.uniqueID)
                    Select Case me_kbd.type
                        Case BEST_H.KbdType.K1
                            .Text = GetMess(102) & " 1 - " & me_kbd.name
                        Case BEST_H.KbdType.K6
                            .Text = GetMess(102) & " 7- " & me_kbd.name
                        Case BEST_H.KbdType.K8
                            .Text = GetMess(102) & " Digitale - " & me_kbd.name
                        Case BEST_H.KbdType.K10
                            .Text = GetMess(102) & " VVF - " & me_kbd.name
                        Case BEST_H.KbdType.VVFP
                            .Text = GetMess(102) & " VVFP - " & me_kbd.name
                        Case BEST_H.KbdType.K13
                            .Text = GetMess(102) & " ISP 1000 - " & me_kbd.name
                        Case BEST_H.KbdType.K4
                            .Text = GetMess(102) & " ATI 1000 - " & me_kbd.name
                        Case Else

                    End Select
                End With
                kbdNODE0.Nodes.Add(itemNODE)
                kbdNODE0.Expand()
            End If

        Next
        LisTree.Nodes("RADIX_NODE").Nodes.Add(kbdNODE0)

        kbdNODE1 = New TreeNode(GetMess(134) & " BUS 1")
        kbdNODE1.Name = "BRANCH_KBD_1"
        ' Repeats the same walk for bus "1". A keyboard on any other bus value appears in neither
        ' branch.
        For i As Integer = 0 To Funzioni.ProjMan.kbds.Count - 1 Step 1
            Dim me_kbd As kbd.tKBD
            me_kbd = Funzioni.ProjMan.kbds(i)
            Dim itemNODE As New TreeNode
            If me_kbd.bus = "1" Then
                With itemNODE
                    .Name = "K" & CStr(me_kbd.uniqueID)
                    Select Case me_kbd.type
                        Case BEST_H.KbdType.K1
                            .Text = GetMess(102) & " 1 - " & me_kbd.name
                        Case BEST_H.KbdType.K6
                            .Text = GetMess(102) & " 7- " & me_kbd.name
                        Case BEST_H.KbdType.K8
                            .Text = GetMess(102) & " Digitale - " & me_kbd.name
                        Case BEST_H.KbdType.K10
                            .Text = GetMess(102) & " VVF - " & me_kbd.name
                        Case BEST_H.KbdType.VVFP
                            .Text = GetMess(102) & " VVFP - " & me_kbd.name
                        Case BEST_H.KbdType.K13
                            .Text = GetMess(102) & " ISP 1000 - " & me_kbd.name
                        Case BEST_H.KbdType.K4
                            .Text = GetMess(102) & " ATI 1000 - " & me_kbd.name
                        Case Else

                    End Select
                End With
                kbdNODE1.Nodes.Add(itemNODE)
                kbdNODE1.Expand()
            End If
        Next
        LisTree.Nodes("RADIX_NODE").Nodes.Add(kbdNODE1)
        LisTree.ExpandAll()
        ObjManager.update_save_button()
    End Sub

    ''' <summary>
    ''' Replaces all four lists with new empty ones, then loads each list from its fixed file name
    ''' under binDIR. A file that does not exist leaves its list empty.
    ''' </summary>
    Public Sub setbinaryevent()
        file_pe = New List(Of Byte())
        file_addr = New List(Of Byte())
        file_src = New List(Of Byte())
        file_dab = New List(Of Byte())
        fillPE(Funzioni.binDIR.FullName & "\tabPE.bin")
        fillADDR(Funzioni.binDIR.FullName & "\tabADDR.bin")
        fillSRC(Funzioni.binDIR.FullName & "\tabSRC.bin")
        fillDAB(Funzioni.binDIR.FullName & "\tabDAB.bin")
    End Sub
    ''' <summary>
    ''' Empties the lists without reloading them. This needs setbinaryevent to have created the
    ''' lists first.
    ''' </summary>
    Public Sub initListBinary()
        file_pe.Clear()
        file_addr.Clear()
        file_src.Clear()
        file_dab.Clear()

    End Sub
    ''' <summary>
    ''' Reads the whole file and appends it to file_pe as 32-byte records. Any remainder is dropped,
    ''' so a 70-byte file gives two records and its last 6 bytes are ignored. Records are appended,
    ''' not replaced, so a second call without clearing doubles the list. The Finally block closes
    ''' the stream on every path.
    ''' </summary>
    Public Sub fillPE(ByVal _path As String)
        If IO.File.Exists(_path) Then
            Dim fInfo As IO.FileInfo = New IO.FileInfo(_path)
            Dim strFile As IO.FileStream
            strFile = fInfo.OpenRead()
            Try
            Dim lunghezza As Long
            lunghezza = strFile.Length
            If lunghezza > 0 Then
                Dim byteF(lunghezza - 1) As Byte
                strFile.Read(byteF, 0, lunghezza)
                strFile.Close()
                Dim inizio As Integer
                Dim fine As Integer
                For i As Integer = 0 To (lunghezza \ 32) - 1
                    inizio = i * 32
                    fine = inizio + (32 - 1)
                    Dim byteframe(32 - 1) As Byte
                    Dim cnt_l As Integer = 0
                    For cnt As Integer = inizio To fine
                        byteframe(cnt_l) = byteF(cnt)
                        cnt_l = cnt_l + 1
                    Next cnt
                    file_pe.Add(byteframe)
                Next i
            End If
            Finally
                strFile.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Returns the stored list itself, so changes made by the caller are visible to this class.
    ''' </summary>
    Public Function get_file_pe() As List(Of Byte())
        get_file_pe = file_pe
    End Function
    ''' <summary>
    ''' Replaces the stored reference. Later fill calls append to the list given here.
    ''' </summary>
    Public Sub set_file_pe(ByVal nuova_lista As List(Of Byte()))
        file_pe = nuova_lista
    End Sub
    ''' <summary>
    ''' Uses the same reading scheme as fillPE, with 32-byte records appended to file_addr.
    ''' </summary>
    Public Sub fillADDR(ByVal _path As String)
        If IO.File.Exists(_path) Then
            Dim fInfo As IO.FileInfo = New IO.FileInfo(_path)
            Dim strFile As IO.FileStream
            strFile = fInfo.OpenRead()
            Try
            Dim lunghezza As Long
            lunghezza = strFile.Length
            If lunghezza > 0 Then
                Dim byteF(lunghezza - 1) As Byte
                strFile.Read(byteF, 0, lunghezza)
                strFile.Close()
                Dim inizio As Integer
                Dim fine As Integer
                For i As Integer = 0 To (lunghezza \ 32) - 1
                    inizio = i * 32
                    fine = inizio + (32 - 1)
                    Dim byteframe(32 - 1) As Byte
                    Dim cnt_l As Integer = 0
                    For cnt As Integer = inizio To fine
                        byteframe(cnt_l) = byteF(cnt)
                        cnt_l = cnt_l + 1
                    Next cnt
                    file_addr.Add(byteframe)
                Next i
            End If
            Finally
                strFile.Close()
            End Try
        End If
    End Sub
    Public Function get_file_addr() As List(Of Byte())
        get_file_addr = file_addr
    End Function
    Public Sub set_file_addr(ByVal nuova_lista As List(Of Byte()))
        file_addr = nuova_lista
    End Sub
    ''' <summary>
    ''' Uses 16-byte records. A 40-byte file gives two records and drops its last 8 bytes.
    ''' </summary>
    Public Sub fillSRC(ByVal _path As String)
        If IO.File.Exists(_path) Then
            Dim fInfo As IO.FileInfo = New IO.FileInfo(_path)
            Dim strFile As IO.FileStream
            strFile = fInfo.OpenRead()
            Try
            Dim lunghezza As Long
            lunghezza = strFile.Length
            If lunghezza > 0 Then
                Dim byteF(lunghezza - 1) As Byte
                strFile.Read(byteF, 0, lunghezza)
                strFile.Close()
                Dim inizio As Integer
                Dim fine As Integer
                For i As Integer = 0 To (lunghezza \ 16) - 1
                    inizio = i * 16
                    fine = inizio + (16 - 1)
                    Dim byteframe(16 - 1) As Byte
                    Dim cnt_l As Integer = 0
                    For cnt As Integer = inizio To fine
                        byteframe(cnt_l) = byteF(cnt)
                        cnt_l = cnt_l + 1
                    Next cnt
                    file_src.Add(byteframe)
                Next i
            End If
            Finally
                strFile.Close()
            End Try
        End If
    End Sub
    Public Function get_file_src() As List(Of Byte())
        get_file_src = file_src
    End Function
    Public Sub set_file_src(ByVal nuova_lista As List(Of Byte()))
        file_src = nuova_lista
    End Sub
    ''' <summary>
    ''' Uses 4-byte records, so a 10-byte file gives two records and drops 2 bytes.
    ''' </summary>
    Public Sub fillDAB(ByVal _path As String)
        If IO.File.Exists(_path) Then
            Dim fInfo As IO.FileInfo = New IO.FileInfo(_path)
            Dim strFile As IO.FileStream
            strFile = fInfo.OpenRead()
            Try
            Dim lunghezza As Long
            lunghezza = strFile.Length
            If lunghezza > 0 Then
                Dim byteF(lunghezza - 1) As Byte
                strFile.Read(byteF, 0, lunghezza)
                strFile.Close()
                Dim inizio As Integer
                Dim fine As Integer
                For i As Integer = 0 To (lunghezza \ 4) - 1
                    inizio = i * 4
                    fine = inizio + (4 - 1)
                    Dim byteframe(4 - 1) As Byte
                    Dim cnt_l As Integer = 0
                    For cnt As Integer = inizio To fine
                        byteframe(cnt_l) = byteF(cnt)
                        cnt_l = cnt_l + 1
                    Next cnt
                    file_dab.Add(byteframe)
                Next i
            End If
            Finally
                strFile.Close()
            End Try
        End If
    End Sub
    Public Function get_file_dab() As List(Of Byte())
        get_file_dab = file_dab
    End Function
    Public Sub set_file_dab(ByVal nuova_lista As List(Of Byte()))
        file_dab = nuova_lista
    End Sub
    ''' <summary>
    ''' Runs before the new ECU panel is added to Area. With one ECU in the project, the panel goes
    ''' directly under "MainSLU": an SLU at (10, 0) with height 300 gives (10, 300). Otherwise the
    ''' panel goes under the panel named "ECU_" plus the current count, and the result stays at (0,
    ''' 0) when no such panel exists.
    ''' </summary>
    Private Function stack_new_ecu() As Point
        Dim new_point As Point
        Dim ecu_count As Integer
        Dim ecu_pan_name As String
        new_point = New Point()
        ecu_count = Funzioni.ProjMan.ecu_count
        ecu_pan_name = "ECU_" & ecu_count.ToString
        If ecu_count = 1 Then
            new_point.X = CType(Area.Controls("MainSLU"), SLU_PAN).Location.X
            new_point.Y = CType(Area.Controls("MainSLU"), SLU_PAN).Location.Y + CType(Area.Controls("MainSLU"), SLU_PAN).Height
        Else
            If Area.Controls.ContainsKey(ecu_pan_name) Then
                new_point.X = CType(Area.Controls(ecu_pan_name), ECU_PAN).Location.X
                new_point.Y = CType(Area.Controls(ecu_pan_name), ECU_PAN).Location.Y + CType(Area.Controls(ecu_pan_name), ECU_PAN).Height

            End If
        End If
        stack_new_ecu = new_point
    End Function

End Class
