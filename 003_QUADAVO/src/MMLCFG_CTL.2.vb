' A WinForms control for editing an MML configuration record along with its related ZAC record.
' The constructor translates the labels, copies both records, works out the master slot from the
' bus string, and then loads the check boxes, the equalizer panel and the volume. Output volume is
' kept in step between a slider, whose position indexes musVECT, and a numeric box that holds the
' value itself. Mute forces that value to -72. OK copies the form back into the MML record, sets
' en_mml on the ZAC record and raises result; cancel raises result without calling save_state.
Imports BEST_LIB

Public Class MMLCFG_CTL
    Private meMML As mml.tMML
    Private meZAC As zac.tZAC

    ''' <summary>
    ''' Volume values for each slider position, index 0 to 14. Index 0 is -72, which the code treats
    ''' as mute.
    ''' </summary>
    Private musVECT As SByte() = {-72, -32, -24, -16, -8, -7, -6, -5, -4, -3, -2, -1, 0, 2, 4}
    Event result(ByVal dr As System.Windows.Forms.DialogResult, ByVal mml As mml.tMML, ByVal zac As zac.tZAC)

    Public Sub New(ByVal configMML As mml.tMML, ByVal configZAC As zac.tZAC)
        InitializeComponent()
        'Traduzione
        GRP_INFO.Text = Funzioni.GetMess(124)
        MML_ZAC_LAB.Text = Funzioni.GetMess(321)
        ZAC_NAME_LAB.Text = Funzioni.GetMess(144)
        ZAC_BUS_LAB.Text = Funzioni.GetMess(159) & ":" 'Indirizzo Fisico
        CANC_BUT.Text = Funzioni.GetMess(25)
        GruppoEqualizzazione.Text = Funzioni.GetMess(380)
        GruppoVolume.Text = Funzioni.GetMess(379)
        MUTE_VOL.Text = Funzioni.GetMess(297)
        GruppoControlli.Text = Funzioni.GetMess(381)
        INTEGRITA_CTRL.Text = Funzioni.GetMess(377)
        EN_MVL.Text = Funzioni.GetMess(378)


        'Set varibili generali
        meMML = configMML
        meZAC = configZAC
        MML_BUS.Text = meMML.fakeBus
        MML_NAME.Text = meMML.name
        'Assegna identificativo MML
        meMML.slotZac = meMML.fakeBus.Remove(meMML.fakeBus.LastIndexOf(":"c) + 1) & (CInt(meMML.fakeBus.Split(":"c)(2)) - 1).ToString
        'Visualizza Master del MML
        MML_ZAC_LAB.Text = Funzioni.labelMML & " master: " & meMML.slotZac

        LoadControls()
        LoadEqualization()
        LoadVolume()
    End Sub

    Public Sub LoadControls()

        Me.INTEGRITA_CTRL.Checked = meMML.integrita_ctrl
        Me.EN_MVL.Checked = meMML.en_mvl
        ' Called directly so that INTEGRITA_CTRL is enabled or disabled even when Checked did not
        ' change and the event did not fire.
        EN_MVL_CheckedChanged(Nothing, Nothing)
    End Sub

    Public Sub LoadEqualization()

        EQ_VOL_PAN.cfgEQ(meMML.eq_vol, meMML.eq_bass, meMML.eq_mid, meMML.eq_treb, "")
    End Sub

    Public Sub LoadVolume()

        Me.VOL_NUM.Value = meMML.out_vol
        ' Checking mute runs its handler, which disables and hides the numeric box.
        If Me.VOL_NUM.Value = -72 Then
            Me.MUTE_VOL.Checked = True
        End If
        ' Moves the slider to match the loaded value. The handler returns at once when muted.
        VOL_NUM_ValueChanged(Nothing, Nothing)
    End Sub

    Public Sub save_state()
        Dim myEQ As Strutture.audioBUS
        myEQ = EQ_VOL_PAN.getEQ()

        meMML.name = Me.MML_NAME.Text
        meMML.integrita_ctrl = Me.INTEGRITA_CTRL.Checked
        meMML.en_mvl = Me.EN_MVL.Checked
        meMML.eq_bass = myEQ.bass
        meMML.eq_mid = myEQ.mid
        meMML.eq_treb = myEQ.treb
        meMML.eq_vol = myEQ.vol
        ' The stored volume comes from the numeric box, so it is -72 while muted.
        meMML.out_vol = Me.VOL_NUM.Value

    End Sub

    ''' <summary>
    ''' Only direct children of group are checked, not nested controls.
    ''' </summary>
    Public Sub dis_en(ByVal keyName As String, ByVal group As Control, ByVal state As Boolean)
        Dim myBox As Control
        For Each myBox In group.Controls
            If myBox.Name.StartsWith(keyName) Then
                myBox.Enabled = state
            End If
        Next
    End Sub
    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        RaiseEvent result(Windows.Forms.DialogResult.Cancel, Me.meMML, Me.meZAC)
    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        save_state()
        Me.meZAC.en_mml = True
        RaiseEvent result(Windows.Forms.DialogResult.OK, Me.meMML, Me.meZAC)
    End Sub

    Public Function getMML() As mml.tMML
        getMML = Me.meMML
    End Function

    Private Sub OUT_VOL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OUT_VOL.ValueChanged
        ' Moving the slider to index 0 gives -72, which turns mute on.
        Me.VOL_NUM.Value = musVECT(Me.OUT_VOL.Value)
        If Me.VOL_NUM.Value = -72 Then
            Me.MUTE_VOL.Checked = True
        End If
    End Sub

    Private Sub VOL_NUM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VOL_NUM.ValueChanged
        If Me.MUTE_VOL.Checked = True Then Exit Sub
        Dim key As Integer

        ' If the value is above the slider's, the slider moves to the first entry at or above it,
        ' rounding up. For -20, -16 is at index 4. The slider's handler then writes -16 back into
        ' the box.
        If Me.VOL_NUM.Value > (musVECT(Me.OUT_VOL.Value)) Then
            For key = 0 To musVECT.Length - 1
                If musVECT(key) >= Me.VOL_NUM.Value Then
                    Me.OUT_VOL.Value = key
                    Exit For
                End If
            Next
        ElseIf Me.VOL_NUM.Value < (musVECT(Me.OUT_VOL.Value)) Then
            For key = 0 To musVECT.Length - 1
                If musVECT(musVECT.Length - 1 - key) <= Me.VOL_NUM.Value Then
                    Me.OUT_VOL.Value = musVECT.Length - 1 - key
                    Exit For
                End If
            Next
        Else
            Exit Sub
        End If
    End Sub

    Private Sub MUTE_VOL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MUTE_VOL.CheckedChanged
        If Me.MUTE_VOL.Checked = True Then
            Me.VOL_NUM.Value = -72
            Me.OUT_VOL.Enabled = False
            Me.VOL_NUM.Enabled = False
            Me.MUTE_LAB.Visible = True
            Me.VOL_NUM.Visible = False
        Else
            ' Index 0 means -72 and would turn mute straight back on, so unmuting starts at index
            ' 1.
            If Me.OUT_VOL.Value = 0 Then Me.OUT_VOL.Value = 1
            Me.VOL_NUM.Value = musVECT(Me.OUT_VOL.Value)
            Me.VOL_NUM.Visible = True
            Me.OUT_VOL.Enabled = True
            Me.VOL_NUM.Enabled = True
            Me.MUTE_LAB.Visible = False
        End If
    End Sub

    Private Sub EQ_VOL_PAN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EQ_VOL_PAN.Load

    End Sub

    Private Sub EN_MVL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EN_MVL.CheckedChanged
        If EN_MVL.Checked = True Then
            'MVL inserito nella configurazione
            Me.INTEGRITA_CTRL.Enabled = True
        Else
            'MVL non inserito nella configurazione
            Me.INTEGRITA_CTRL.Checked = False
            Me.INTEGRITA_CTRL.Enabled = False
        End If
    End Sub

End Class
