''' <summary>
''' Hosts an MMLCFG_CTL built from the given tMML and tZAC, and closes with whatever DialogResult
''' that control's result event carries. Only an OK result replaces both stored objects, together,
''' with the pair from the event, so getMML and getZAC return either the constructor's values or the
''' accepted pair, never a mix.
''' </summary>
Public Class MML_CONFIG

    Dim meMML As BEST_LIB.mml.tMML
    Dim meZAC As BEST_LIB.zac.tZAC
    Dim MML_Cfg As QUADAVO.MMLCFG_CTL

    Public Sub New(ByVal cfgMML As BEST_LIB.mml.tMML, ByVal cfgZAC As BEST_LIB.zac.tZAC)

        ' Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
        meMML = cfgMML
        meZAC = cfgZAC
        MML_Cfg = New QUADAVO.MMLCFG_CTL(meMML, meZAC)
        MML_Cfg.Location = New Point(0, 0)
        AddHandler MML_Cfg.result, AddressOf Me.MML_CFG_result
        Me.Controls.Add(MML_Cfg)
        Me.Text = BEST_LIB.Funzioni.labelMML
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Public Function getMML() As BEST_LIB.mml.tMML
        Return meMML
    End Function

    Public Function getZAC() As BEST_LIB.zac.tZAC
        Return meZAC
    End Function

    Private Sub MML_CFG_result(ByVal dr As DialogResult, ByVal MML As BEST_LIB.mml.tMML, ByVal ZAC As BEST_LIB.zac.tZAC)
        If dr = DialogResult.OK Then
            meMML = MML
            meZAC = ZAC
        End If
        Me.DialogResult = dr
    End Sub

End Class
