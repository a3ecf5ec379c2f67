''' <summary>
''' Shows a configuration control built from the given tMIU and closes when that control raises its
''' result event. On OK the tMIU carried by the event replaces the stored one, which getMIU then
''' returns; otherwise the constructor's value stays. The form's OK button only calls ok_pressed, so
''' closing depends on the control raising result.
''' </summary>
Public Class MIU_CONFIG
    Dim meMiu As BEST_LIB.miu.tMIU
    Dim Miu_Cfg As QUADAVO.MIUCFG_CTL

    Public Sub New(ByVal cfgMIU As BEST_LIB.miu.tMIU)

        ' Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
        meMiu = cfgMIU

        Miu_Cfg = New QUADAVO.MIUCFG_CTL(meMiu)
        Miu_Cfg.Name = "MIU_CFG"
        Miu_Cfg.Location = New Point(0, 0)
        AddHandler Miu_Cfg.result, AddressOf Me.MIU_CFG_result
        Me.Controls.Add(Miu_Cfg)
        Me.Controls("MIU_CFG").BringToFront()
        Me.Text = BEST_LIB.Funzioni.labelMIU
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Public Function getMIU() As BEST_LIB.miu.tMIU
        Return meMiu
    End Function

    Private Sub MIU_CFG_result(ByVal dr As DialogResult, ByVal miu As BEST_LIB.miu.tMIU)
        If dr = DialogResult.OK Then meMiu = miu
        Me.DialogResult = dr
    End Sub

    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        Miu_Cfg.ok_pressed()


    End Sub



End Class
