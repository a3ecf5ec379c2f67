' Edits a SAC's name and a ZAC auto volume level held in two fields set by the constructor. The
' constructor fills the labels, derives the master ZAC slot from the SAC bus and checks the radio
' button matching auto_vol. OK writes the name and radio choice back to the fields, then raises
' result with both; Cancel raises it without writing.
Imports BEST_LIB.sac
Imports BEST_LIB
Imports BEST_LIB.zac
Public Class SACCFG_CTL
    'autoVOL
    Dim meSAC As tSAC
    Dim meZAC As tZAC
    Sub LoadAutoVolRadioBut()
        ' RadioButton1 is the default, so any auto_vol other than 3, 6 or 9 shows as the first
        ' button, which saves as 0.
        RadioButton1.Checked = True
        If (meZAC.auto_vol = 3) Then
            RadioButton2.Checked = True
        ElseIf (meZAC.auto_vol = 6) Then
            RadioButton3.Checked = True
        ElseIf (meZAC.auto_vol = 9) Then
            RadioButton5.Checked = True
        End If
    End Sub
    Sub SaveutoVolRadioBut()
        If (RadioButton1.Checked = True) Then
            meZAC.auto_vol = 0
        ElseIf (RadioButton2.Checked = True) Then
            meZAC.auto_vol = 3
        ElseIf (RadioButton3.Checked = True) Then
            meZAC.auto_vol = 6
        ElseIf (RadioButton5.Checked = True) Then
            meZAC.auto_vol = 9
        End If
    End Sub
    Sub New(ByVal configSAC As tSAC, ByVal configZAC As tZAC)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        GRP_INFO.Text = Funzioni.GetMess(124)

        SAC_ZAC_LAB.Text = Funzioni.GetMess(321)
        ZAC_NAME_LAB.Text = Funzioni.GetMess(144)
        ZAC_BUS_LAB.Text = Funzioni.GetMess(159) & ":"

        CANC_BUT.Text = Funzioni.GetMess(25)
        EN_LINE_CTRL.Text = Funzioni.GetMess(188)
        EN_LINE_CTRL.Checked = True 'forzo su attivo temporaneamente
        EN_LINE_CTRL.Enabled = False
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo InitializeComponent().
        meSAC = configSAC
        meZAC = configZAC

        SAC_BUS.Text = meSAC.fakeBus
        SAC_NAME.Text = meSAC.name
        ' Keeps fakeBus up to its last colon and appends the third colon-separated part minus one.
        ' For example, "1:2:5" gives "1:2:4". It needs at least three parts with a numeric third.
        meSAC.slotZac = meSAC.fakeBus.Remove(meSAC.fakeBus.LastIndexOf(":"c) + 1) & (CInt(meSAC.fakeBus.Split(":")(2)) - 1).ToString()
        SAC_ZAC_LAB.Text = Funzioni.labelZAC & " master: " & meSAC.slotZac
        LoadAutoVolRadioBut()
    End Sub
    Public Event result(ByVal dr As DialogResult, ByVal sac As tSAC, ByVal zac As tZAC)
    ''' <summary>
    ''' Reaches only the direct children of group, not controls nested deeper.
    ''' </summary>
    Public Sub dis_en(ByVal keyName As String, ByVal group As Control, ByVal state As Boolean)
        Dim ctr As Control
        For Each ctr In group.Controls
            If ctr.Name.StartsWith(keyName) Then
                ctr.Enabled = state
            End If
        Next
    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        meSAC.name = SAC_NAME.Text
        ' Runs before the event is raised, so handlers receive the chosen auto_vol.
        SaveutoVolRadioBut()
        RaiseEvent result(Windows.Forms.DialogResult.OK, meSAC, meZAC)
    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        RaiseEvent result(Windows.Forms.DialogResult.Cancel, meSAC, meZAC)
    End Sub
    Function getSAC() As tSAC
        Return meSAC
    End Function
End Class
