Public Class SACCFG_CTL
    Private meSAC As BEST_LIB.sac.tSAC
    Private meZAC As BEST_LIB.zac.tZAC
    Public Sub LoadAutoVolRadioBut()
        ' Checked first so any auto_vol other than 3, 6 or 9 shows as 0 dB; checking another
        ' button in GroupBox1 clears this one.
        RadioButton1.Checked = True
        If meZAC.auto_vol = 3 Then
            RadioButton2.Checked = True
        ElseIf meZAC.auto_vol = 6 Then
            RadioButton3.Checked = True
        ElseIf meZAC.auto_vol = 9 Then
            RadioButton5.Checked = True
        End If
    End Sub
    Public Sub SaveutoVolRadioBut()
        ' If no button is checked, auto_vol keeps its previous value.
        If RadioButton1.Checked = True Then
            meZAC.auto_vol = 0
        ElseIf RadioButton2.Checked = True Then
            meZAC.auto_vol = 3
        ElseIf RadioButton3.Checked = True Then
            meZAC.auto_vol = 6
        ElseIf RadioButton5.Checked = True Then
            meZAC.auto_vol = 9
        End If
    End Sub
#Region "NEW EVENT"
    Public Event result(ByVal dr As System.Windows.Forms.DialogResult, ByVal sac As BEST_LIB.sac.tSAC, ByVal zac As BEST_LIB.zac.tZAC)
#End Region
    Public Sub New(ByVal configSAC As BEST_LIB.sac.tSAC, ByVal configZAC As BEST_LIB.zac.tZAC)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        '--------label e bottoni--------------
        GRP_INFO.Text = BEST_LIB.Funzioni.GetMess(124)
        SAC_ZAC_LAB.Text = BEST_LIB.Funzioni.GetMess(321)   '             PER L'UTENTE                                          PER IL DEVELOPER
        ZAC_NAME_LAB.Text = BEST_LIB.Funzioni.GetMess(144)  'Zone name    ---  GetMess(144) = "Zone Name"                     ---  GetMess(145) = "Nome Zona"
        ZAC_BUS_LAB.Text = BEST_LIB.Funzioni.GetMess(159) & ":"      'Phisical address: ---  GetMess(159) = "Phisical address"ITA--- GetMess(160) = "Indirizzo Fisico" 
        CANC_BUT.Text = BEST_LIB.Funzioni.GetMess(25)       'Close            ---  GetMess(25) = "close"                           ---  GetMess(26) = "chiudi"
        EN_LINE_CTRL.Text = BEST_LIB.Funzioni.GetMess(188)  'Enable line cont ---  GetMess(188) = "Enable line control"         ---  GetMess(189) = "Abilita ctrl linee"
        EN_LINE_CTRL.Checked = True
        EN_LINE_CTRL.Enabled = False
        '-------------------------------------

        meSAC = configSAC
        meZAC = configZAC

        SAC_BUS.Text = meSAC.fakeBus
        SAC_NAME.Text = meSAC.name
        ' Needs fakeBus to have at least three colon-separated fields, the third numeric. Drops
        ' the trailing third field and appends it minus one, so "1:2:5" gives "1:2:4".
        meSAC.slotZac = meSAC.fakeBus.Remove(meSAC.fakeBus.Length - meSAC.fakeBus.Split(CChar(":"))(2).Length) + (CInt(meSAC.fakeBus.Split(CChar(":"))(2)) - 1).ToString
        SAC_ZAC_LAB.Text = BEST_LIB.Funzioni.labelZAC & " master: " & meSAC.slotZac


        LoadAutoVolRadioBut()
    End Sub

    ''' <summary>
    ''' Only direct children of group are matched; nested controls are not visited.
    ''' </summary>
    Public Sub dis_en(ByVal keyName As String, ByVal group As Control, ByVal state As Boolean)
        For Each ctrl In group.Controls
            If CType(ctrl, Control).Name.StartsWith(keyName) Then
                CType(ctrl, Control).Enabled = state
            End If
        Next
    End Sub
    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        meSAC.name = SAC_NAME.Text
        SaveutoVolRadioBut()
        RaiseEvent result(Windows.Forms.DialogResult.OK, meSAC, meZAC)
    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        ' Name and auto_vol stay as loaded, but slotZac was already set in New.
        RaiseEvent result(Windows.Forms.DialogResult.Cancel, meSAC, meZAC)
    End Sub
    Public Function getSAC() As BEST_LIB.sac.tSAC
        Return meSAC
    End Function


End Class
