' Lets the user edit one MML configuration and reports the outcome through the result event. The
' constructor sets localized label texts, stores the passed tMML and tZAC in meMML and meZAC,
' derives slotZac from fakeBus, then loads the checkboxes, equalizer panel and volume from meMML.
' Volume is held twice, as a slider position on OUT_VOL indexing musVECT and as a value on
' VOL_NUM, and the ValueChanged handlers keep the two in step while MUTE_VOL pins it at -72. Form
' edits reach meMML only through save_state, which OK_BUT runs before raising result.
Imports BEST_LIB

Public Class MMLCFG_CTL
    Dim meMML As mml.tMML
    Dim meZAC As zac.tZAC

#Region "DICHIARAZIONI"
    ''' <summary>
    ''' Levels selectable on OUT_VOL: the slider position is the index, so positions run 0 to 14,
    ''' and the -72 at index 0 is the level treated as mute throughout.
    ''' </summary>
    Dim musVECT() As SByte = {-72, -32, -24, -16, -8, -7, -6, -5, -4, -3, -2, -1, 0, 2, 4}


#End Region

#Region "COSTRUTTORE"
    Public Sub New(ByVal configMML As mml.tMML, ByVal configZAC As zac.tZAC)
        InitializeComponent()
        ' l'inizializzazione va inserita dopo la chiamata a InitializeComponent()
        'inizializzazione lingua
        Me.GRP_INFO.Text = Funzioni.GetMess(124)
        Me.MML_ZAC_LAB.Text = Funzioni.GetMess(321)
        Me.ZAC_NAME_LAB.Text = Funzioni.GetMess(144)
        Me.ZAC_BUS_LAB.Text = Funzioni.GetMess(159) + ":"
        Me.CANC_BUT.Text = Funzioni.GetMess(25)
        Me.GruppoEqualizzazione.Text = Funzioni.GetMess(380)
        Me.GruppoVolume.Text = Funzioni.GetMess(379)
        Me.MUTE_VOL.Text = Funzioni.GetMess(297)
        Me.GruppoControlli.Text = Funzioni.GetMess(381)
        Me.INTEGRITA_CTRL.Text = Funzioni.GetMess(377)
        Me.EN_MVL.Text = Funzioni.GetMess(378)
        '-----------------------------------

        'inizializzazione variabili condivise per edit sugli stessi riferimenti
        meMML = configMML
        meZAC = configZAC
        Me.MML_BUS.Text = meMML.fakeBus
        Me.MML_NAME.Text = meMML.name
        ' Drops the trailing third field of fakeBus and appends the third colon-separated field minus
        ' one, e.g. "1:2:5" gives "1:2:4". fakeBus needs at least three fields and a numeric third
        ' one, or this throws.
        meMML.slotZac = meMML.fakeBus.Remove(meMML.fakeBus.Length - meMML.fakeBus.Split(":"c)(2).Length) + _
                       (CInt(meMML.fakeBus.Split(":"c)(2)) - 1).ToString
        'inizializzazione variabili link ZAC-MML
        Me.MML_ZAC_LAB.Text = Funzioni.labelMML & " master: " & meMML.slotZac
        '------------------------------------------------------------------------

        'carico stato attuale parametri MML
        LoadControls()
        LoadEqualization()
        LoadVolume()
    End Sub
#End Region

#Region "GESTIONE STATO"
    Sub LoadControls()
        INTEGRITA_CTRL.Checked = meMML.integrita_ctrl
        EN_MVL.Checked = meMML.en_mvl
        ' Called directly because setting Checked to its current value raises no event; with
        ' en_mvl False this also clears an integrita_ctrl loaded as True.
        EN_MVL_CheckedChanged(Nothing, Nothing)
    End Sub

    Sub LoadEqualization()
        EQ_VOL_PAN.cfgEQ(meMML.eq_vol, meMML.eq_bass, meMML.eq_mid, meMML.eq_treb, "")
    End Sub

    Sub LoadVolume()
        VOL_NUM.Value = CDec(meMML.out_vol)
        If Me.VOL_NUM.Value = -72 Then
            Me.MUTE_VOL.Checked = True
        End If
        ' Called directly so OUT_VOL is synced even when out_vol equals VOL_NUM's current value
        ' and no ValueChanged fired; it does nothing once mute is checked.
        VOL_NUM_ValueChanged(Nothing, Nothing)
    End Sub

    Sub save_state()
        Dim s As Strutture.audioBUS
        s = EQ_VOL_PAN.getEQ
        meMML.name = MML_NAME.Text
        meMML.integrita_ctrl = INTEGRITA_CTRL.Checked
        meMML.en_mvl = EN_MVL.Checked
        meMML.eq_bass = s.bass
        meMML.eq_mid = s.mid
        meMML.eq_treb = s.treb
        meMML.eq_vol = s.vol
        ' When muted VOL_NUM holds -72, so mute is stored as out_vol = -72, which LoadVolume reads
        ' back as mute.
        meMML.out_vol = CInt(VOL_NUM.Value)
    End Sub

    Sub dis_en(ByVal keyName As String, ByVal group As Control, ByVal state As Boolean)
        ' Only direct children of group are checked; controls nested deeper are not reached.
        For Each manopola As Control In group.Controls
            If manopola.Name.StartsWith(keyName) Then
                manopola.Enabled = state
            End If
        Next
    End Sub
#End Region

#Region "ABILITAZIONI COMANDI"

#End Region

#Region "GESTIONE FORM"
    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        ' Cancel skips save_state, so meMML carries none of the form's edits, only the slotZac set
        ' in the constructor.
        RaiseEvent result(Windows.Forms.DialogResult.Cancel, meMML, meZAC)
    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        ' meMML is written before the event so the listener receives the edited values.
        save_state()
        meZAC.en_mml = True
        RaiseEvent result(Windows.Forms.DialogResult.OK, meMML, meZAC)
    End Sub
    ''' <summary>
    ''' Reflects form edits only after OK has run save_state.
    ''' </summary>
    Public Function getMML() As mml.tMML
        Return Me.meMML
    End Function
#End Region

#Region "VOLUME"
    Private Sub OUT_VOL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OUT_VOL.ValueChanged
        ' Setting VOL_NUM raises VOL_NUM_ValueChanged, which finds the two equal and leaves
        ' OUT_VOL alone; position 0 gives -72 and turns mute on.
        VOL_NUM.Value = musVECT(OUT_VOL.Value)
        If Me.VOL_NUM.Value = -72 Then
            Me.MUTE_VOL.Checked = True
        End If
    End Sub

    Private Sub VOL_NUM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VOL_NUM.ValueChanged
        ' While muted VOL_NUM is forced to -72 and must not move the slider.
        If Me.MUTE_VOL.Checked Then
            Return
        End If
        ' A typed value between table entries is snapped: above the slider's level it rounds up to
        ' the first entry >= it, below it rounds down to the last entry <= it. E.g. slider at 12
        ' (0) and -10 typed: scanning down from 4, the first entry <= -10 is -16 at index 3, and
        ' OUT_VOL_ValueChanged then sets VOL_NUM to -16.
        If Me.VOL_NUM.Value > musVECT(OUT_VOL.Value) Then
            For index As Integer = 0 To musVECT.Length - 1
                If musVECT(index) >= VOL_NUM.Value Then
                    OUT_VOL.Value = index
                    Return
                End If
            Next
        ElseIf Me.VOL_NUM.Value < musVECT(OUT_VOL.Value) Then
            For index As Integer = 0 To musVECT.Length - 1
                If musVECT(musVECT.Length - 1 - index) <= VOL_NUM.Value Then
                    OUT_VOL.Value = musVECT.Length - 1 - index
                    Return
                End If
            Next
        End If
    End Sub

    Private Sub MUTE_VOL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MUTE_VOL.CheckedChanged
        If MUTE_VOL.Checked Then
            ' Set while still checked, so VOL_NUM_ValueChanged returns early and the slider keeps
            ' its position for unmuting.
            Me.VOL_NUM.Value = -72
            Me.OUT_VOL.Enabled = False
            Me.VOL_NUM.Enabled = False
            Me.MUTE_LAB.Visible = True
            Me.VOL_NUM.Visible = False
        Else
            ' Position 0 maps to -72, which would re-check mute, so unmuting from there starts at
            ' index 1 (-32).
            If Me.OUT_VOL.Value = 0 Then Me.OUT_VOL.Value = 1
            VOL_NUM.Value = musVECT(OUT_VOL.Value)
            Me.VOL_NUM.Visible = True
            Me.OUT_VOL.Enabled = True
            Me.VOL_NUM.Enabled = True
            Me.MUTE_LAB.Visible = False
        End If
    End Sub

#End Region

#Region "EQUALIZZAZIONE"
    Private Sub EQ_VOL_PAN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EQ_VOL_PAN.Load

    End Sub
#End Region

#Region "CONTROLLI"
    Private Sub EN_MVL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EN_MVL.CheckedChanged
        If Me.EN_MVL.Checked Then
            Me.INTEGRITA_CTRL.Enabled = True
        Else
            Me.INTEGRITA_CTRL.Checked = False
            Me.INTEGRITA_CTRL.Enabled = False
        End If

    End Sub

#End Region

#Region "EVENT HANDLER"
    ''' <summary>
    ''' Raised by both buttons; dr tells the listener whether save_state ran.
    ''' </summary>
    Public Event result(ByVal dr As System.Windows.Forms.DialogResult, _
                        ByVal mml As mml.tMML, _
                        ByVal zac As zac.tZAC)
#End Region


End Class
