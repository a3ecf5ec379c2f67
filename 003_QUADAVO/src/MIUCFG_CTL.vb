' Edits one miu.tMIU record inside a panel: its name and bus, eight GPI entries (enable flag,
' mode, trigger) and four output flags. The constructor stores the record in meMIU, fills the
' labels and the two-item combos, and then update_window copies the record onto the controls.
' Edits flow back in two ways. The per-GPI browse dialog and the enable checkboxes write into
' meMIU at once, while save_state reads the remaining controls when OK is pressed. Each output is
' paired with two GPIs (output 1 with GPIs 1–2, output 2 with 3–4, and so on), and the checkbox
' handlers disable one side when the other is in use. The result event hands meMIU back to the
' parent for both OK and Cancel.
Imports BEST_LIB

Public Class MIUCFG_CTL

    ''' <summary>
    ''' Working record that every method reads and writes. The second constructor replaces this
    ''' default with the caller's object, and this is the value passed out through result.
    ''' </summary>
    Private meMIU As New miu.tMIU
    ''' <summary>
    ''' Holds the GPI_CONFIG dialog only while setCONFIG runs. A new dialog is created and disposed
    ''' on each call.
    ''' </summary>
    Private myCFGGPI As GPI_CONFIG


    ''' <summary>
    ''' Runs only the designer setup. meMIU stays the default record, and no captions, combo items
    ''' or values are filled in.
    ''' </summary>
    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters here: meMIU must be assigned before set_combo and update_window, because both
    ''' read it to pick combo indexes and checkbox states.
    ''' </summary>
    Sub New(cfgMIU As miu.tMIU)

        InitializeComponent()

        Me.Location = ObjManager.get_area_offset 'offset of the UserControl upon the PanelArea

        'initialize object passed by parent
        meMIU = cfgMIU

        set_label()
        set_combo()
        set_buttons()

        update_window()
    End Sub

    ''' <summary>
    ''' Caption texts come from GetMess by message number. The four output checkboxes get their
    ''' captions here as well.
    ''' </summary>
    Sub set_label()
        MIU_NAME_LAB.Text = GetMess(144)
        MIU_BUS_LAB.Text = GetMess(159) & ":"

        EN_GPI_1.Text = GetMess(148)
        EN_GPI_2.Text = GetMess(149)
        EN_GPI_3.Text = GetMess(387)
        EN_GPI_4.Text = GetMess(388)
        EN_GPI_5.Text = GetMess(389)
        EN_GPI_6.Text = GetMess(390)
        EN_GPI_7.Text = GetMess(391)
        EN_GPI_8.Text = GetMess(392)

        EN_OUT_1.Text = GetMess(393)
        EN_OUT_2.Text = GetMess(394)
        EN_OUT_3.Text = GetMess(395)
        EN_OUT_4.Text = GetMess(396)

    End Sub

    ''' <summary>
    ''' Each MODE and TRIGGER combo gets exactly two items, so valid indexes are 0 and 1. A stored
    ''' MODE or TRIGGER outside 0 to 1 (or -1 for no selection) makes the SelectedIndex assignment
    ''' throw ArgumentOutOfRangeException. Calling this method twice would append the items again.
    ''' </summary>
    Sub set_combo()
        GPI_1_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})
        GPI_2_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})
        GPI_3_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})
        GPI_4_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})
        GPI_5_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})
        GPI_6_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})
        GPI_7_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})
        GPI_8_MODE.Items.AddRange(New Object() {GetMess(216), GetMess(217)})

        GPI_1_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})
        GPI_2_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})
        GPI_3_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})
        GPI_4_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})
        GPI_5_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})
        GPI_6_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})
        GPI_7_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})
        GPI_8_TRIG.Items.AddRange(New Object() {GetMess(224), GetMess(225)})

        ' The initial selection comes from meMIU. update_panel later sets the same indexes again
        ' from the same record.
        GPI_1_MODE.SelectedIndex = meMIU.gpi_1.MODE
        GPI_2_MODE.SelectedIndex = meMIU.gpi_2.MODE
        GPI_3_MODE.SelectedIndex = meMIU.gpi_3.MODE
        GPI_4_MODE.SelectedIndex = meMIU.gpi_4.MODE
        GPI_5_MODE.SelectedIndex = meMIU.gpi_5.MODE
        GPI_6_MODE.SelectedIndex = meMIU.gpi_6.MODE
        GPI_7_MODE.SelectedIndex = meMIU.gpi_7.MODE
        GPI_8_MODE.SelectedIndex = meMIU.gpi_8.MODE

        GPI_1_TRIG.SelectedIndex = meMIU.gpi_1.TRIGGER
        GPI_2_TRIG.SelectedIndex = meMIU.gpi_2.TRIGGER
        GPI_3_TRIG.SelectedIndex = meMIU.gpi_3.TRIGGER
        GPI_4_TRIG.SelectedIndex = meMIU.gpi_4.TRIGGER
        GPI_5_TRIG.SelectedIndex = meMIU.gpi_5.TRIGGER
        GPI_6_TRIG.SelectedIndex = meMIU.gpi_6.TRIGGER
        GPI_7_TRIG.SelectedIndex = meMIU.gpi_7.TRIGGER
        GPI_8_TRIG.SelectedIndex = meMIU.gpi_8.TRIGGER

    End Sub

    ''' <summary>
    ''' All eight browse buttons share one caption.
    ''' </summary>
    Sub set_buttons()

        GPI_1_BRW.Text = GetMess(186)
        GPI_2_BRW.Text = GetMess(186)
        GPI_3_BRW.Text = GetMess(186)
        GPI_4_BRW.Text = GetMess(186)
        GPI_5_BRW.Text = GetMess(186)
        GPI_6_BRW.Text = GetMess(186)
        GPI_7_BRW.Text = GetMess(186)
        GPI_8_BRW.Text = GetMess(186)

    End Sub


    ''' <summary>
    ''' set_GPI runs before set_Output, so set_Output sets each output checkbox last. When an output
    ''' flag is True, it enables and checks the box even if update_panel had just disabled it
    ''' because a paired GPI was enabled.
    ''' </summary>
    Sub update_window()
        set_info(meMIU.bus, meMIU.name)
        set_GPI(meMIU.gpi_1, meMIU.gpi_2, meMIU.gpi_3, meMIU.gpi_4, meMIU.gpi_5, meMIU.gpi_6, meMIU.gpi_7, meMIU.gpi_8)
        set_Output(meMIU.out_1, meMIU.out_2, meMIU.out_3, meMIU.out_4)
    End Sub

    ''' <summary>
    ''' Only copies text into the two boxes. save_state reads the name back but not the bus.
    ''' </summary>
    Sub set_info(b As String, n As String)
        MIU_BUS.Text = b
        MIU_NAME.Text = n
    End Sub

    ''' <summary>
    ''' Changing Checked from False to True in code raises the checkbox's CheckedChanged event, so a
    ''' True flag here also disables the paired GPI rows through EN_OUT_n_CheckedChanged. A False
    ''' flag only unchecks the box and leaves its Enabled state as it was.
    ''' </summary>
    Sub set_Output(o1 As Boolean, o2 As Boolean, o3 As Boolean, o4 As Boolean)
        If o1 = True Then
            EN_OUT_1.Enabled = True
            EN_OUT_1.Checked = True
        Else
            EN_OUT_1.Checked = False
        End If

        If o2 = True Then
            EN_OUT_2.Enabled = True
            EN_OUT_2.Checked = True
        Else
            EN_OUT_2.Checked = False
        End If

        If o3 = True Then
            EN_OUT_3.Enabled = True
            EN_OUT_3.Checked = True
        Else
            EN_OUT_3.Checked = False
        End If

        If o4 = True Then
            EN_OUT_4.Enabled = True
            EN_OUT_4.Checked = True
        Else
            EN_OUT_4.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Refreshes GPI rows 1 to 8 in order. Each update_panel call reads its record from meMIU.
    ''' </summary>
    Sub set_GPI(cfgGPI1 As Strutture.gpiconf, cfgGPI2 As Strutture.gpiconf, cfgGPI3 As Strutture.gpiconf, cfgGPI4 As Strutture.gpiconf, cfgGPI5 As Strutture.gpiconf, cfgGPI6 As Strutture.gpiconf, cfgGPI7 As Strutture.gpiconf, cfgGPI8 As Strutture.gpiconf)
        update_panel(1)
        update_panel(2)
        update_panel(3)
        update_panel(4)
        update_panel(5)
        update_panel(6)
        update_panel(7)
        update_panel(8)

    End Sub

    ''' <summary>
    ''' Mirrors one stored GPI onto its row. The checkbox shows ENABLE = 1, and the mode combo,
    ''' trigger combo and browse button are enabled only in that case; any other ENABLE value counts
    ''' as off. An ID outside 1 to 8 changes nothing. Setting Checked in code does not raise the
    ''' Click event that EN_GPI_Click handles, so this method never reopens the dialog.
    ''' </summary>
    Sub update_panel(gpiID As Integer)
        Dim myGpi As Strutture.gpiconf
        If gpiID = 1 Then
            myGpi = meMIU.gpi_1
            EN_GPI_1.Checked = (myGpi.ENABLE = 1)

            GPI_1_TRIG.Enabled = (myGpi.ENABLE = 1)
            GPI_1_TRIG.SelectedIndex = myGpi.TRIGGER

            GPI_1_MODE.Enabled = (myGpi.ENABLE = 1)
            GPI_1_MODE.SelectedIndex = myGpi.MODE

            GPI_1_BRW.Enabled = (myGpi.ENABLE = 1)
            ' When the GPI is on, the output sharing its pair is disabled (GPIs 1–2 disable output
            ' 1, 3–4 output 2, 5–6 output 3, 7–8 output 4). When the GPI is off, the output's
            ' Enabled state is left untouched here.
            If EN_GPI_1.Checked Then EN_OUT_1.Enabled = False

        ElseIf gpiID = 2 Then
            myGpi = meMIU.gpi_2
            EN_GPI_2.Checked = (myGpi.ENABLE = 1)
            GPI_2_TRIG.Enabled = (myGpi.ENABLE = 1)
            GPI_2_TRIG.SelectedIndex = myGpi.TRIGGER

            GPI_2_MODE.Enabled = (myGpi.ENABLE = 1)
            GPI_2_MODE.SelectedIndex = myGpi.MODE

            GPI_2_BRW.Enabled = (myGpi.ENABLE = 1)
            If EN_GPI_2.Checked Then EN_OUT_1.Enabled = False

        ElseIf gpiID = 3 Then
            myGpi = meMIU.gpi_3
            EN_GPI_3.Checked = (myGpi.ENABLE = 1)
            GPI_3_TRIG.Enabled = (myGpi.ENABLE = 1)
            GPI_3_TRIG.SelectedIndex = myGpi.TRIGGER
            GPI_3_MODE.Enabled = (myGpi.ENABLE = 1)
            GPI_3_MODE.SelectedIndex = myGpi.MODE
            GPI_3_BRW.Enabled = (myGpi.ENABLE = 1)
            If EN_GPI_3.Checked Then EN_OUT_2.Enabled = False
        ElseIf gpiID = 4 Then
            myGpi = meMIU.gpi_4
            EN_GPI_4.Checked = myGpi.ENABLE = 1
            GPI_4_TRIG.Enabled = (myGpi.ENABLE = 1)
            GPI_4_TRIG.SelectedIndex = myGpi.TRIGGER
            GPI_4_MODE.Enabled = (myGpi.ENABLE = 1)
            GPI_4_MODE.SelectedIndex = myGpi.MODE
            GPI_4_BRW.Enabled = (myGpi.ENABLE = 1)
            If EN_GPI_4.Checked Then EN_OUT_2.Enabled = False

        ElseIf gpiID = 5 Then
            myGpi = meMIU.gpi_5
            EN_GPI_5.Checked = (myGpi.ENABLE = 1)
            GPI_5_TRIG.Enabled = (myGpi.ENABLE = 1)
            GPI_5_TRIG.SelectedIndex = myGpi.TRIGGER
            GPI_5_MODE.Enabled = (myGpi.ENABLE = 1)
            GPI_5_MODE.SelectedIndex = myGpi.MODE
            GPI_5_BRW.Enabled = (myGpi.ENABLE = 1)
            If EN_GPI_5.Checked Then EN_OUT_3.Enabled = False

        ElseIf gpiID = 6 Then
            myGpi = meMIU.gpi_6
            EN_GPI_6.Checked = (myGpi.ENABLE = 1)
            GPI_6_TRIG.Enabled = (myGpi.ENABLE = 1)
            GPI_6_TRIG.SelectedIndex = myGpi.TRIGGER
            GPI_6_MODE.Enabled = (myGpi.ENABLE = 1)
            GPI_6_MODE.SelectedIndex = myGpi.MODE
            GPI_6_BRW.Enabled = (myGpi.ENABLE = 1)
            If EN_GPI_6.Checked Then EN_OUT_3.Enabled = False

        ElseIf gpiID = 7 Then
            myGpi = meMIU.gpi_7
            EN_GPI_7.Checked = (myGpi.ENABLE = 1)
            GPI_7_TRIG.Enabled = (myGpi.ENABLE = 1)
            GPI_7_TRIG.SelectedIndex = myGpi.TRIGGER
            GPI_7_MODE.Enabled = (myGpi.ENABLE = 1)
            GPI_7_MODE.SelectedIndex = myGpi.MODE
            GPI_7_BRW.Enabled = (myGpi.ENABLE = 1)
            If EN_GPI_7.Checked Then EN_OUT_4.Enabled = False

        ElseIf gpiID = 8 Then
            myGpi = meMIU.gpi_8
            EN_GPI_8.Checked = (myGpi.ENABLE = 1)
            GPI_8_TRIG.Enabled = (myGpi.ENABLE = 1)
            GPI_8_TRIG.SelectedIndex = myGpi.TRIGGER
            GPI_8_MODE.Enabled = (myGpi.ENABLE = 1)
            GPI_8_MODE.SelectedIndex = myGpi.MODE
            GPI_8_BRW.Enabled = (myGpi.ENABLE = 1)
            If EN_GPI_8.Checked Then EN_OUT_4.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Refreshes the GPI from the controls first, so the result reflects the current checkbox and
    ''' combos rather than the last stored value. Any ID other than 1 to 7 returns GPI 8.
    ''' </summary>
    Function getGPI(ByVal gpiID As Integer) As Strutture.gpiconf
        save_gpi(gpiID)
        If gpiID = 1 Then
            Return meMIU.gpi_1
        ElseIf gpiID = 2 Then
            Return meMIU.gpi_2
        ElseIf gpiID = 3 Then
            Return meMIU.gpi_3
        ElseIf gpiID = 4 Then
            Return meMIU.gpi_4
        ElseIf gpiID = 5 Then
            Return meMIU.gpi_5
        ElseIf gpiID = 6 Then
            Return meMIU.gpi_6
        ElseIf gpiID = 7 Then
            Return meMIU.gpi_7
        Else
            Return meMIU.gpi_8
        End If
    End Function

    ''' <summary>
    ''' Starts from the stored record, so its other fields are kept. It then overwrites ENABLE (1 or
    ''' 0 from the checkbox), MODE and TRIGGER (the combo indexes, which are -1 when nothing is
    ''' selected).
    ''' </summary>
    Sub save_gpi(ByVal gpiID As Integer)
        Dim myGpi As New Strutture.gpiconf
        If gpiID = 1 Then

            myGpi = meMIU.gpi_1
            If EN_GPI_1.Checked Then
                myGpi.ENABLE = 1
            Else
                myGpi.ENABLE = 0
            End If
            myGpi.MODE = GPI_1_MODE.SelectedIndex
            myGpi.TRIGGER = GPI_1_TRIG.SelectedIndex

        ElseIf gpiID = 2 Then
            myGpi = meMIU.gpi_2
            If EN_GPI_2.Checked Then
                myGpi.ENABLE = 1
            Else
                myGpi.ENABLE = 0
            End If
            myGpi.MODE = GPI_2_MODE.SelectedIndex
            myGpi.TRIGGER = GPI_2_TRIG.SelectedIndex
        ElseIf gpiID = 3 Then
            myGpi = meMIU.gpi_3
            If EN_GPI_3.Checked Then
                myGpi.ENABLE = 1
            Else
                myGpi.ENABLE = 0
            End If
            myGpi.MODE = GPI_3_MODE.SelectedIndex
            myGpi.TRIGGER = GPI_3_TRIG.SelectedIndex
        ElseIf gpiID = 4 Then
            myGpi = meMIU.gpi_4
            If EN_GPI_4.Checked Then
                myGpi.ENABLE = 1
            Else
                myGpi.ENABLE = 0
            End If
            myGpi.MODE = GPI_4_MODE.SelectedIndex
            myGpi.TRIGGER = GPI_4_TRIG.SelectedIndex
        ElseIf gpiID = 5 Then
            myGpi = meMIU.gpi_5
            If EN_GPI_5.Checked Then
                myGpi.ENABLE = 1
            Else
                myGpi.ENABLE = 0
            End If
            myGpi.MODE = GPI_5_MODE.SelectedIndex
            myGpi.TRIGGER = GPI_5_TRIG.SelectedIndex
        ElseIf gpiID = 6 Then
            myGpi = meMIU.gpi_6
            If EN_GPI_6.Checked Then
                myGpi.ENABLE = 1
            Else
                myGpi.ENABLE = 0
            End If
            myGpi.MODE = GPI_6_MODE.SelectedIndex
            myGpi.TRIGGER = GPI_6_TRIG.SelectedIndex
        ElseIf gpiID = 7 Then
            myGpi = meMIU.gpi_7
            If EN_GPI_7.Checked Then
                myGpi.ENABLE = 1
            Else
                myGpi.ENABLE = 0
            End If
            myGpi.MODE = GPI_7_MODE.SelectedIndex
            myGpi.TRIGGER = GPI_7_TRIG.SelectedIndex
        Else
            myGpi = meMIU.gpi_8
            If EN_GPI_8.Checked Then
                myGpi.ENABLE = 1
            Else
                myGpi.ENABLE = 0
            End If
            myGpi.MODE = GPI_8_MODE.SelectedIndex
            myGpi.TRIGGER = GPI_8_TRIG.SelectedIndex
        End If

        ' The edited record is written back in a second pass that uses the same ID mapping, so IDs
        ' other than 1 to 7 land in GPI 8.
        If gpiID = 1 Then
            meMIU.gpi_1 = myGpi
        ElseIf gpiID = 2 Then
            meMIU.gpi_2 = myGpi
        ElseIf gpiID = 3 Then
            meMIU.gpi_3 = myGpi
        ElseIf gpiID = 4 Then
            meMIU.gpi_4 = myGpi
        ElseIf gpiID = 5 Then
            meMIU.gpi_5 = myGpi
        ElseIf gpiID = 6 Then
            meMIU.gpi_6 = myGpi
        ElseIf gpiID = 7 Then
            meMIU.gpi_7 = myGpi
        Else
            meMIU.gpi_8 = myGpi
        End If
    End Sub


    ''' <summary>
    ''' Collects the panel into meMIU: the name text, all eight GPIs through getGPI, and the four
    ''' output checkbox states.
    ''' </summary>
    Sub save_state()
        meMIU.name = MIU_NAME.Text
        meMIU.gpi_1 = getGPI(1)
        meMIU.gpi_2 = getGPI(2)
        meMIU.gpi_3 = getGPI(3)
        meMIU.gpi_4 = getGPI(4)
        meMIU.gpi_5 = getGPI(5)
        meMIU.gpi_6 = getGPI(6)
        meMIU.gpi_7 = getGPI(7)
        meMIU.gpi_8 = getGPI(8)

        meMIU.out_1 = EN_OUT_1.Checked
        meMIU.out_2 = EN_OUT_2.Checked
        meMIU.out_3 = EN_OUT_3.Checked
        meMIU.out_4 = EN_OUT_4.Checked
    End Sub

    ''' <summary>
    ''' Saving must come before the event so the handler receives the panel's final state.
    ''' </summary>
    Sub ok_pressed()
        'Load each element in the right configuration 
        save_state()
        RaiseEvent result(Windows.Forms.DialogResult.OK, meMIU)
    End Sub
#Region "CLICK_MANAGEMENT"
    Private Sub OK_BUT_Click(sender As Object, e As EventArgs) Handles OK_BUT.Click
        ok_pressed()
    End Sub

    ''' <summary>
    ''' Cancel skips save_state. meMIU may still hold changes already written by setCONFIG and
    ''' EN_GPI_Click, which store into it directly.
    ''' </summary>
    Private Sub CANC_BUT_Click(sender As Object, e As EventArgs) Handles CANC_BUT.Click
        RaiseEvent result(Windows.Forms.DialogResult.Cancel, meMIU)
    End Sub

    ''' <summary>
    ''' Checking output 1 disables every control of GPIs 1 and 2. Unchecking re-enables all of them,
    ''' including the mode, trigger and browse controls, whatever each GPI's ENABLE value is.
    ''' </summary>
    Private Sub EN_OUT_1_CheckedChanged(sender As Object, e As EventArgs) Handles EN_OUT_1.CheckedChanged
        If EN_OUT_1.Checked Then
            EN_GPI_1.Enabled = False
            GPI_1_MODE.Enabled = False
            GPI_1_TRIG.Enabled = False
            GPI_1_BRW.Enabled = False

            EN_GPI_2.Enabled = False
            GPI_2_MODE.Enabled = False
            GPI_2_TRIG.Enabled = False
            GPI_2_BRW.Enabled = False
        Else
            EN_GPI_1.Enabled = True
            GPI_1_MODE.Enabled = True
            GPI_1_TRIG.Enabled = True
            GPI_1_BRW.Enabled = True

            EN_GPI_2.Enabled = True
            GPI_2_MODE.Enabled = True
            GPI_2_TRIG.Enabled = True
            GPI_2_BRW.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as output 1, applied to GPIs 3 and 4.
    ''' </summary>
    Private Sub EN_OUT_2_CheckedChanged(sender As Object, e As EventArgs) Handles EN_OUT_2.CheckedChanged
        If EN_OUT_2.Checked Then
            EN_GPI_3.Enabled = False
            GPI_3_MODE.Enabled = False
            GPI_3_TRIG.Enabled = False
            GPI_3_BRW.Enabled = False

            EN_GPI_4.Enabled = False
            GPI_4_MODE.Enabled = False
            GPI_4_TRIG.Enabled = False
            GPI_4_BRW.Enabled = False
        Else
            EN_GPI_3.Enabled = True
            GPI_3_MODE.Enabled = True
            GPI_3_TRIG.Enabled = True
            GPI_3_BRW.Enabled = True

            EN_GPI_4.Enabled = True
            GPI_4_MODE.Enabled = True
            GPI_4_TRIG.Enabled = True
            GPI_4_BRW.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as output 1, applied to GPIs 5 and 6.
    ''' </summary>
    Private Sub EN_OUT_3_CheckedChanged(sender As Object, e As EventArgs) Handles EN_OUT_3.CheckedChanged
        If EN_OUT_3.Checked Then
            EN_GPI_5.Enabled = False
            GPI_5_MODE.Enabled = False
            GPI_5_TRIG.Enabled = False
            GPI_5_BRW.Enabled = False

            EN_GPI_6.Enabled = False
            GPI_6_MODE.Enabled = False
            GPI_6_TRIG.Enabled = False
            GPI_6_BRW.Enabled = False
        Else
            EN_GPI_5.Enabled = True
            GPI_5_MODE.Enabled = True
            GPI_5_TRIG.Enabled = True
            GPI_5_BRW.Enabled = True

            EN_GPI_6.Enabled = True
            GPI_6_MODE.Enabled = True
            GPI_6_TRIG.Enabled = True
            GPI_6_BRW.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as output 1, applied to GPIs 7 and 8.
    ''' </summary>
    Private Sub EN_OUT_4_CheckedChanged(sender As Object, e As EventArgs) Handles EN_OUT_4.CheckedChanged
        If EN_OUT_4.Checked Then
            EN_GPI_7.Enabled = False
            GPI_7_MODE.Enabled = False
            GPI_7_TRIG.Enabled = False
            GPI_7_BRW.Enabled = False

            EN_GPI_8.Enabled = False
            GPI_8_MODE.Enabled = False
            GPI_8_TRIG.Enabled = False
            GPI_8_BRW.Enabled = False
        Else
            EN_GPI_7.Enabled = True
            GPI_7_MODE.Enabled = True
            GPI_7_TRIG.Enabled = True
            GPI_7_BRW.Enabled = True

            EN_GPI_8.Enabled = True
            GPI_8_MODE.Enabled = True
            GPI_8_TRIG.Enabled = True
            GPI_8_BRW.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles a user click on any of the eight GPI enable checkboxes and ends by redrawing that
    ''' GPI's row from meMIU.
    ''' </summary>
    Private Sub EN_GPI_Click(sender As Object, e As EventArgs) Handles EN_GPI_7.Click, EN_GPI_6.Click, EN_GPI_5.Click, EN_GPI_8.Click, EN_GPI_4.Click, EN_GPI_3.Click, EN_GPI_2.Click, EN_GPI_1.Click
        Dim caller As String = sender.Name.ToString()
        ' The GPI number is the text after the last underscore of the control name. For example,
        ' EN_GPI_3 splits into EN, GPI and 3, which gives 3. A name without a numeric suffix makes
        ' CInt throw.
        Dim gpiID As String = CInt(caller.Split("_").Last())

        Dim myGPI As New Strutture.gpiconf
        'in function which GPI we are controlling
        If gpiID = 1 Then
            myGPI = meMIU.gpi_1
        ElseIf gpiID = 2 Then
            myGPI = meMIU.gpi_2
        ElseIf gpiID = 3 Then
            myGPI = meMIU.gpi_3
        ElseIf gpiID = 4 Then
            myGPI = meMIU.gpi_4
        ElseIf gpiID = 5 Then
            myGPI = meMIU.gpi_5
        ElseIf gpiID = 6 Then
            myGPI = meMIU.gpi_6
        ElseIf gpiID = 7 Then
            myGPI = meMIU.gpi_7
        Else
            myGPI = meMIU.gpi_8
        End If

        ' Checking the box opens the configuration dialog through the browse handler, and the GPI
        ' becomes enabled only if that dialog ends with OK. Otherwise the final update_panel
        ' resets the checkbox to the stored ENABLE value. Example: GPI 5 is stored with ENABLE =
        ' 0, and the user checks it and then cancels; ENABLE stays 0 and the box is cleared again.
        If CType(sender, CheckBox).Checked Then 'if the flag for GPI enable is on
            'press the brows button for the selected GPI
            If gpiID = 1 Then
                GPI_1_BRW_Click(Nothing, Nothing)
            End If
            If gpiID = 2 Then
                GPI_2_BRW_Click(Nothing, Nothing)
            End If
            If gpiID = 3 Then
                GPI_3_BRW_Click(Nothing, Nothing)
            End If
            If gpiID = 4 Then
                GPI_4_BRW_Click(Nothing, Nothing)
            End If
            If gpiID = 5 Then
                GPI_5_BRW_Click(Nothing, Nothing)
            End If
            If gpiID = 6 Then
                GPI_6_BRW_Click(Nothing, Nothing)
            End If
            If gpiID = 7 Then
                GPI_7_BRW_Click(Nothing, Nothing)
            End If
            If gpiID = 8 Then
                GPI_8_BRW_Click(Nothing, Nothing)
            End If
        Else  'if the flag for GPI enable is off disabling GPI
            ' Unchecking stores ENABLE = 0 at once and keeps the stored mode and trigger.
            myGPI.ENABLE = 0
            If gpiID = 1 Then
                meMIU.gpi_1 = myGPI
            ElseIf gpiID = 2 Then
                meMIU.gpi_2 = myGPI
            ElseIf gpiID = 3 Then
                meMIU.gpi_3 = myGPI
            ElseIf gpiID = 4 Then
                meMIU.gpi_4 = myGPI
            ElseIf gpiID = 5 Then
                meMIU.gpi_5 = myGPI
            ElseIf gpiID = 6 Then
                meMIU.gpi_6 = myGPI
            ElseIf gpiID = 7 Then
                meMIU.gpi_7 = myGPI
            ElseIf gpiID = 8 Then
                meMIU.gpi_8 = myGPI
            End If
        End If
        'update the GPI data on the panel
        update_panel(CInt(gpiID))
    End Sub

    ''' <summary>
    ''' Opens the modal GPI_CONFIG dialog on the stored GPI and returns how it was closed. For IDs 1
    ''' to 8, OK replaces the stored record with the dialog's record and forces ENABLE to 1, so
    ''' confirming the dialog enables the GPI. Other IDs read GPI 8 but store nothing.
    ''' </summary>
    Function setCONFIG(ByVal gpiID As Integer) As DialogResult
        Dim x As Strutture.gpiconf

        If gpiID = 1 Then
            x = meMIU.gpi_1
        ElseIf gpiID = 2 Then
            x = meMIU.gpi_2
        ElseIf gpiID = 3 Then
            x = meMIU.gpi_3
        ElseIf gpiID = 4 Then
            x = meMIU.gpi_4
        ElseIf gpiID = 5 Then
            x = meMIU.gpi_5
        ElseIf gpiID = 6 Then
            x = meMIU.gpi_6
        ElseIf gpiID = 7 Then
            x = meMIU.gpi_7
        Else
            x = meMIU.gpi_8
        End If

        myCFGGPI = New GPI_CONFIG(x, True, 0)
        myCFGGPI.ShowDialog()
        setCONFIG = myCFGGPI.DialogResult

        If myCFGGPI.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The change test compares the dialog's record with the stored one before ENABLE is
            ' forced to 1. It calls ObjManager.update_save_button only when the two differ.
            If Not x.Equals(myCFGGPI.getGPI()) Then ObjManager.update_save_button()

            x = myCFGGPI.getGPI
            x.ENABLE = 1

            If gpiID = 1 Then
                meMIU.gpi_1 = x
            ElseIf gpiID = 2 Then
                meMIU.gpi_2 = x
            ElseIf gpiID = 3 Then
                meMIU.gpi_3 = x
            ElseIf gpiID = 4 Then
                meMIU.gpi_4 = x
            ElseIf gpiID = 5 Then
                meMIU.gpi_5 = x
            ElseIf gpiID = 6 Then
                meMIU.gpi_6 = x
            ElseIf gpiID = 7 Then
                meMIU.gpi_7 = x
            ElseIf gpiID = 8 Then
                meMIU.gpi_8 = x
            End If

        End If

        ' The dialog is disposed after its DialogResult and record have been read. Both reads must
        ' stay above this line.
        myCFGGPI.Dispose()
    End Function

    ''' <summary>
    ''' Opens the dialog for GPI 1 and then redraws its row whatever the outcome; the other seven
    ''' handlers do the same for their own GPI. EN_GPI_Click also calls these handlers with Nothing
    ''' as both arguments, which they do not read.
    ''' </summary>
    Private Sub GPI_1_BRW_Click(sender As Object, e As EventArgs) Handles GPI_1_BRW.Click
        setCONFIG(1)
        update_panel(1)
    End Sub

    Private Sub GPI_2_BRW_Click(sender As Object, e As EventArgs) Handles GPI_2_BRW.Click
        setCONFIG(2)
        update_panel(2)
    End Sub

    Private Sub GPI_3_BRW_Click(sender As Object, e As EventArgs) Handles GPI_3_BRW.Click
        setCONFIG(3)
        update_panel(3)
    End Sub

    Private Sub GPI_4_BRW_Click(sender As Object, e As EventArgs) Handles GPI_4_BRW.Click
        setCONFIG(4)
        update_panel(4)
    End Sub

    Private Sub GPI_5_BRW_Click(sender As Object, e As EventArgs) Handles GPI_5_BRW.Click
        setCONFIG(5)
        update_panel(5)
    End Sub

    Private Sub GPI_6_BRW_Click(sender As Object, e As EventArgs) Handles GPI_6_BRW.Click
        setCONFIG(6)
        update_panel(6)
    End Sub

    Private Sub GPI_7_BRW_Click(sender As Object, e As EventArgs) Handles GPI_7_BRW.Click
        setCONFIG(7)
        update_panel(7)
    End Sub

    Private Sub GPI_8_BRW_Click(sender As Object, e As EventArgs) Handles GPI_8_BRW.Click
        setCONFIG(8)
        update_panel(8)
    End Sub
#End Region

    ''' <summary>
    ''' Raised by the OK and Cancel buttons with the chosen DialogResult and the working record.
    ''' </summary>
    Event result(ByVal dr As DialogResult, miu As miu.tMIU)
End Class
