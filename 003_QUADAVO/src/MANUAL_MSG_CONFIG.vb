' Dialog that edits a unit's manual messages: two SD messages (EV6Z) and two zone messages (MZAB),
' each held as a gpiconf in the form's fields. The message buttons open GPI_CONFIG through
' setCONFIG, which stores the accepted config in the field picked by an id from 1 to 4; getMGPI
' reads the same fields by the same id. OK_BUT_Click copies those fields, the enable checkboxes
' and the timing values into mymeSLU, and closes the form only when every enabled message has a
' name or file. Separately, _compile_manual_msg pushes the zone settings into every zac slot of
' the project unit and of each ECU.
Imports BEST_LIB

Public Class MANUAL_MSG_CONFIG
    ''' <summary>
    ''' Unit being edited; the caller must set it before OK is pressed or before zone ids 3 and 4
    ''' are opened, since both paths read or write it.
    ''' </summary>
    Public mymeSLU As slu.tSLU
    ''' <summary>
    ''' Configs for ids 1 and 2 of setCONFIG and getMGPI, copied into mgpi1 and mgpi2 of the unit on
    ''' OK.
    ''' </summary>
    Public mmEV6ZGPI0 As Strutture.gpiconf
    Public mmEV6ZGPI1 As Strutture.gpiconf
    ''' <summary>
    ''' Configs for ids 3 and 4, copied into mzonegpi1 and mzonegpi2 on OK and handed to every zac
    ''' by _compile_manual_msg.
    ''' </summary>
    Public mmMZABGPI0 As Strutture.gpiconf
    Public mmMZABGPI1 As Strutture.gpiconf

    ''' <summary>
    ''' Zone message records; setCONFIG refreshes their file info for ids 3 and 4, and OK stores
    ''' them as mmsg_zone1 and mmsg_zone2.
    ''' </summary>
    Public zone0_filemsg As Strutture.msg
    Public zone1_filemsg As Strutture.msg
    Private myCFGGPI As GPI_CONFIG

    ''' <summary>
    ''' Captions come from GetMess by number; all four message buttons share text 186.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        GroupBox1.Text = (GetMess(448))
        GroupBox2.Text = (GetMess(449))
        GroupBox3.Text = (GetMess(450))
        GroupBox4.Text = (GetMess(452))
        Label5.Text = (GetMess(451))
        Label6.Text = (GetMess(453))
        Label7.Text = (GetMess(454))
        MMSG_BUTT_0.Text = GetMess(186)
        MMSG_BUTT_1.Text = GetMess(186)
        MMSG_BUTT_2.Text = GetMess(186)
        MMSG_BUTT_3.Text = GetMess(186)
    End Sub
    Sub _compile_manual_msg(ByVal check_sd1 As Boolean, ByVal check_sd2 As Boolean, _
                            ByVal check_z1 As Boolean, ByVal check_z2 As Boolean, _
                            ByVal _mmEV6ZGPI0 As Strutture.gpiconf, ByVal _mmEV6ZGPI1 As Strutture.gpiconf, _
                            ByVal _mmMZABGPI0 As Strutture.gpiconf, ByVal _mmMZABGPI1 As Strutture.gpiconf, _
                            ByVal _zone0_filemsg As Strutture.msg, _
                            ByVal _zone1_filemsg As Strutture.msg)


        ' Works on ProjMan.slu, but its slots are rebuilt from the form's mymeSLU: the clone in
        ' mytmpSLU is what gets edited and then written back.
        Dim mySLU As slu.tSLU
        mySLU = ProjMan.slu
        Dim myZAC As zac.tZAC
        myZAC = New zac.tZAC
        Dim mytmpSLU As slu.tSLU
        mytmpSLU = New slu.tSLU
        Dim myECU As ecu.tECU
        myECU = New ecu.tECU
        mytmpSLU.slot = mymeSLU.slot.Clone

        Compile_seq_for_generic_Slot(mytmpSLU)

        ' Walks the project's own slot collection while writing into the separate clone, since
        ' removing and adding keys in the collection being walked would break the For Each.
        For Each zacp In mySLU.slot.Values
            Dim busp As String = CType(zacp, zac.tZAC).bus
            Dim idzac As zac.tZAC
            ' The slot key is the third colon-separated field of the bus string, e.g. a bus of
            ' "a:b:5" gives key 5; a bus with fewer than three fields throws here.
            Dim pos As Integer = busp.Split(":")(2)
            idzac = zacp

            ' Zone on: copy the zone config and file message into the zac's message fields; zone
            ' off: only clear the enable flags, leaving the earlier config in place.
            If check_z1 Then
                mySLU.mzonegpi1.ENABLE = -1
                idzac.mgpi_0 = _mmMZABGPI0
                idzac.mmsg_0 = _zone0_filemsg
                idzac.msg_0 = _zone0_filemsg
            Else
                mySLU.mzonegpi1.ENABLE = 0
                idzac.mgpi_0.ENABLE = 0
                idzac.mmsg_0.enable = 0
            End If
            If check_z2 Then
                mySLU.mzonegpi2.ENABLE = -1
                idzac.mgpi_1 = _mmMZABGPI1
                idzac.mmsg_1 = _zone1_filemsg
                idzac.msg_1 = _zone1_filemsg
            Else
                mySLU.mzonegpi2.ENABLE = 0
                idzac.mgpi_1.ENABLE = 0
                idzac.mmsg_1.enable = 0
            End If
            ' Remove comes before Add because Add rejects a key that already exists; together they
            ' write the edited zac back under the same key.
            mytmpSLU.slot.Remove(pos)
            mytmpSLU.slot.Add(pos, idzac)
        Next
        mySLU.slot = mytmpSLU.slot.Clone

        ProjMan.update_slu_proj(mySLU)


        ' Same zone update for each ECU, with myECU's slot clone as the scratch copy and each ECU
        ' saved right after its slots are rebuilt.
        For i As Integer = 0 To ProjMan.ecu_count - 1
            Dim curECU As ecu.tECU = ProjMan.get_ecu(i)
            myECU.slot = curECU.slot.Clone
            For Each zacp In curECU.slot.Values
                Dim busp As String = CType(zacp, zac.tZAC).bus
                Dim idzac As zac.tZAC
                Dim pos As Integer = busp.Split(":")(2)

                idzac = zacp

                If check_z1 Then
                    mySLU.mzonegpi1.ENABLE = -1
                    idzac.mgpi_0 = _mmMZABGPI0
                    idzac.mmsg_0 = _zone0_filemsg
                    idzac.msg_0 = _zone0_filemsg
                Else
                    mySLU.mzonegpi1.ENABLE = 0
                    idzac.mgpi_0.ENABLE = 0
                    idzac.mmsg_0.enable = 0
                End If
                If check_z2 Then
                    mySLU.mzonegpi2.ENABLE = -1
                    idzac.mgpi_1 = _mmMZABGPI1
                    idzac.mmsg_1 = _zone1_filemsg
                    idzac.msg_1 = _zone1_filemsg
                Else
                    mySLU.mzonegpi2.ENABLE = 0
                    idzac.mgpi_1.ENABLE = 0
                    idzac.mmsg_1.enable = 0
                End If
                myECU.slot.Remove(pos)
                myECU.slot.Add(pos, idzac)
            Next
            curECU.slot = myECU.slot.Clone
            ProjMan.update_ecu_proj(curECU)
        Next


    End Sub
    ''' <summary>
    ''' Porta nell'unita' i due messaggi manuali SD (EV6Z) della form, abilitati secondo le spunte,
    ''' come fa OK_BUT_Click per mymeSLU.
    ''' </summary>
    Private Sub Compile_seq_for_generic_Slot(ByRef unitSLU As slu.tSLU)
        ' Overwrites both SD configs, so their ENABLE comes from the checkboxes and not from what
        ' the dialog stored.
        unitSLU.mgpi1 = mmEV6ZGPI0
        unitSLU.mgpi2 = mmEV6ZGPI1
        unitSLU.mgpi1.ENABLE = IIf(EN_MMSG_SD1.Checked, 1, 0)
        unitSLU.mgpi2.ENABLE = IIf(EN_MMSG_SD2.Checked, 1, 0)
    End Sub

    ''' <summary>
    ''' abilita il/i msg(s) da utilizzare, nella creazione globale
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EN_MMSG_SD1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EN_MMSG_SD2.CheckedChanged, EN_MMSG_SD1.CheckedChanged

        ' One handler serves both checkboxes and recomputes all four controls from both boxes, so
        ' either event leaves them consistent.
        MMSG_BUTT_0.Enabled = EN_MMSG_SD1.Checked
        MMSG_NAME_SD1.Enabled = EN_MMSG_SD1.Checked
        MMSG_BUTT_1.Enabled = EN_MMSG_SD2.Checked
        MMSG_NAME_SD2.Enabled = EN_MMSG_SD2.Checked


    End Sub
    ''' <summary>
    ''' definisce da quale file acquisire le impostazioni
    ''' </summary>
    ''' <param name="gpiID"></param>
    ''' <remarks></remarks>
    Public Function setCONFIG(ByVal gpiID As Integer) As DialogResult

        ' Starts as a fresh config, so an id outside 1 to 4 opens the dialog on empty settings and
        ' the result goes into no field.
        Dim Appoggio_GPICONF As Strutture.gpiconf
        Appoggio_GPICONF = New Strutture.gpiconf
        If gpiID = 1 Then
            Appoggio_GPICONF = mmEV6ZGPI0
        End If
        If gpiID = 2 Then
            Appoggio_GPICONF = mmEV6ZGPI1
        End If
        If gpiID = 3 Then
            Appoggio_GPICONF = mmMZABGPI0
        End If
        If gpiID = 4 Then
            Appoggio_GPICONF = mmMZABGPI1
        End If
        myCFGGPI = New GPI_CONFIG(Appoggio_GPICONF, False, gpiID)
        ' For zone ids, the zone's message file is re-read from the unit's saved zone file before
        ' the dialog opens: id 3 uses mmsg_zone1, id 4 uses mmsg_zone2, each through its own
        ' short-lived ZACCFG_CTL.
        If gpiID = 3 Then
            Dim myZCTL As ZACCFG_CTL
            myZCTL = New ZACCFG_CTL
            zone0_filemsg.enable = True
            zone0_filemsg.msgfile = myZCTL.getWavINFO(mymeSLU.mmsg_zone1.msgfile)
            myZCTL.Dispose()
        End If
        If gpiID = 4 Then
            Dim myZCTL As ZACCFG_CTL
            myZCTL = New ZACCFG_CTL
            zone1_filemsg.enable = True
            zone1_filemsg.msgfile = myZCTL.getWavINFO(mymeSLU.mmsg_zone2.msgfile)
            myZCTL.Dispose()
        End If
        ' ShowDialog blocks until GPI_CONFIG closes; its DialogResult decides whether anything is
        ' kept.
        myCFGGPI.ShowDialog()
        Dim rtn As DialogResult = myCFGGPI.DialogResult

        If rtn = Windows.Forms.DialogResult.OK Then
            ' The save button is flagged only when the returned config differs from the one passed
            ' in; on Cancel the fields and that flag stay untouched.
            If Not Object.Equals(Appoggio_GPICONF, myCFGGPI.getGPI) Then
                ObjManager.update_save_button()
            End If
            Appoggio_GPICONF = myCFGGPI.getGPI
            ' An accepted config is stored as enabled; OK_BUT_Click later sets ENABLE again from
            ' the checkboxes.
            Appoggio_GPICONF.ENABLE = 1

            If gpiID = 1 Then
                mmEV6ZGPI0 = Appoggio_GPICONF
            End If
            If gpiID = 2 Then
                mmEV6ZGPI1 = Appoggio_GPICONF
            End If
            If gpiID = 3 Then
                mmMZABGPI0 = Appoggio_GPICONF
            End If
            If gpiID = 4 Then
                mmMZABGPI1 = Appoggio_GPICONF
            End If

        End If
        myCFGGPI.Dispose()
        Return rtn
    End Function
    ''' <summary>
    ''' restituisce il file con le impostazioni nella creazione messaggi
    ''' </summary>
    ''' <returns>gpi</returns>
    ''' <remarks></remarks>
    Public Function getMGPI(ByVal gpiID As Integer) As Strutture.gpiconf
        ' Same id mapping as setCONFIG; any other id reaches End Function and returns the default
        ' value of gpiconf.
        If gpiID = 1 Then
            Return mmEV6ZGPI0
        End If
        If gpiID = 2 Then
            Return mmEV6ZGPI1
        End If
        If gpiID = 3 Then
            Return mmMZABGPI0
        End If
        If gpiID = 4 Then
            Return mmMZABGPI1
        End If

    End Function

    Private Sub MMSG_BUTT_SD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MMSG_BUTT_1.Click, MMSG_BUTT_0.Click
        Dim myRTN As DialogResult = Me.DialogResult
        ' The button index comes from the name suffix: "MMSG_BUTT_0" gives 0 and opens id 1, and
        ' "MMSG_BUTT_1" gives 1 and opens id 2.
        Dim name As String = sender.Name.ToString
        Dim myNUM As String
        myNUM = CInt(name.Split("_").Last)
        myRTN = setCONFIG(CDbl(myNUM) + 1)
        If myRTN = Windows.Forms.DialogResult.OK Then
            If CDbl(myNUM) = 0 Then MMSG_NAME_SD1.Text = mmEV6ZGPI0.exPack.name
            If CDbl(myNUM) = 1 Then MMSG_NAME_SD2.Text = mmEV6ZGPI1.exPack.name
        End If

    End Sub

    Private Sub MMSG_BUTT_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MMSG_BUTT_2.Click
        Dim myRTN As DialogResult = Me.DialogResult
        ' Zone 1 button opens id 3, then shows the pack name now held in mmMZABGPI0.
        myRTN = setCONFIG(3)
        MMSG_NAME_Z1.Text = mmMZABGPI0.exPack.name
    End Sub

    Private Sub MMSG_BUTT_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MMSG_BUTT_3.Click
        Dim myRTN As DialogResult = Me.DialogResult
        myRTN = setCONFIG(4)
        ' Zone 2 label changes only when the dialog returned OK.
        If myRTN = Windows.Forms.DialogResult.OK Then
            MMSG_NAME_Z2.Text = mmMZABGPI1.exPack.name
        End If

    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        ' Stays True only if no enabled message lacks a name or file; only then does the form
        ' close.
        Dim check_fail As Boolean = True

        ' Fields are copied into the unit before validation, so the unit holds the edits even when
        ' the form stays open with red fields.
        mymeSLU.mgpi1 = mmEV6ZGPI0
        mymeSLU.mgpi2 = mmEV6ZGPI1
        mymeSLU.mzonegpi1 = mmMZABGPI0
        mymeSLU.mmsg_zone1 = zone0_filemsg
        mymeSLU.mzonegpi2 = mmMZABGPI1
        mymeSLU.mmsg_zone2 = zone1_filemsg
        mymeSLU.manual_msg_time = Convert.ToInt32(NoStopTime.Value)
        mymeSLU.low_power_test_period = Convert.ToInt32(LowPowerTestPeriod.Value)
        mymeSLU.low_power_test_duration = Convert.ToInt32(LowPowerTestTime.Value)
        ' SD enables are stored as 1 or 0; each zone sets both its file record (Boolean) and its
        ' gpi config (1 or 0).
        If EN_MMSG_SD1.Checked Then
            mymeSLU.mgpi1.ENABLE = 1
        Else
            mymeSLU.mgpi1.ENABLE = 0
        End If
        If EN_MMSG_SD2.Checked Then
            mymeSLU.mgpi2.ENABLE = 1
        Else
            mymeSLU.mgpi2.ENABLE = 0
        End If
        If EN_MMSG_Z1.Checked Then
            mymeSLU.mmsg_zone1.enable = True
            mymeSLU.mzonegpi1.ENABLE = 1
        Else
            mymeSLU.mmsg_zone1.enable = False
            mymeSLU.mzonegpi1.ENABLE = 0
        End If
        If EN_MMSG_Z2.Checked Then
            mymeSLU.mmsg_zone2.enable = True
            mymeSLU.mzonegpi2.ENABLE = 1
        Else
            mymeSLU.mmsg_zone2.enable = False
            mymeSLU.mzonegpi2.ENABLE = 0
        End If

        ' Colours are reset first, so a field fixed since the last attempt loses its red mark.
        MMSG_NAME_SD1.BackColor = SystemColors.Control
        MMSG_NAME_SD2.BackColor = SystemColors.Control
        MMSG_NAME_Z1.BackColor = SystemColors.Control
        MMSG_NAME_Z2.BackColor = SystemColors.Control

        ' SD messages are checked by the config's pack name and zone messages by their file path;
        ' an empty or missing value on an enabled message turns its field red.
        If EN_MMSG_SD1.Checked And String.IsNullOrEmpty(mymeSLU.mgpi1.exPack.name) Then
            MMSG_NAME_SD1.BackColor = Color.Red
            check_fail = False
        End If
        If EN_MMSG_SD2.Checked And String.IsNullOrEmpty(mymeSLU.mgpi2.exPack.name) Then
            MMSG_NAME_SD2.BackColor = Color.Red
            check_fail = False
        End If
        If EN_MMSG_Z1.Checked And String.IsNullOrEmpty(mymeSLU.mmsg_zone1.msgfile) Then
            MMSG_NAME_Z1.BackColor = Color.Red
            check_fail = False
        End If
        If EN_MMSG_Z2.Checked And String.IsNullOrEmpty(mymeSLU.mmsg_zone2.msgfile) Then
            MMSG_NAME_Z2.BackColor = Color.Red
            check_fail = False
        End If

        If check_fail Then
            ' Setting DialogResult on a modal form closes it; when any check fails the form stays
            ' open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub EN_MMSG_Z1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EN_MMSG_Z2.CheckedChanged, EN_MMSG_Z1.CheckedChanged

        Dim idzac As Integer
        Dim mySLU As System.Collections.Generic.List(Of zac.tZAC) = ProjMan.all_zacs
        ' The checkbox's TabIndex selects the zone, 0 for msg_0 and 1 for msg_1, so the two boxes'
        ' tab order carries meaning. Checking enables the message on every project zac; unchecking
        ' leaves them as they are.
        idzac = CType(sender, CheckBox).TabIndex
        For Each zacp In mySLU
            If CType(sender, CheckBox).Checked Then
                If idzac = 0 Then zacp.msg_0.enable = True
                If idzac = 1 Then zacp.msg_1.enable = True
            End If
        Next

        ' With no zac in the project, the zone buttons and labels keep their current state.
        If mySLU.Count > 0 Then
            MMSG_BUTT_2.Enabled = EN_MMSG_Z1.Checked
            MMSG_NAME_Z1.Enabled = EN_MMSG_Z1.Checked
            MMSG_BUTT_3.Enabled = EN_MMSG_Z2.Checked
            MMSG_NAME_Z2.Enabled = EN_MMSG_Z2.Checked
        End If
    End Sub


    Private Sub NoStopTime_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NoStopTime.KeyDown
        ' F1 in the time field flips both Visible and Enabled of GroupBox4, which holds the
        ' low-power test settings read on OK.
        If (e.KeyData = Keys.F1) Then
            GroupBox4.Visible = Not GroupBox4.Visible
            GroupBox4.Enabled = Not GroupBox4.Enabled
        End If
    End Sub
End Class
