' Modal dialog hosting an MMLCFG_CTL editor for a tMML together with its tZAC. When the control
' raises result, both values are stored only on OK and DialogResult is set, closing the form; on
' any other result getMML and getZAC return the constructor's inputs.
Imports BEST_LIB.mml
Imports BEST_LIB.zac

Public Class MML_CONFIG
    Dim meMML As tMML
    Dim meZAC As tZAC
    Dim MML_Cfg As MMLCFG_CTL

    Public Sub New(ByVal cfgMML As tMML, ByVal cfgZAC As tZAC)
        InitializeComponent()
        meMML = cfgMML
        meZAC = cfgZAC
        MML_Cfg = New MMLCFG_CTL(meMML, meZAC)
        MML_Cfg.Location = New Point(0, 0)
        AddHandler MML_Cfg.result, AddressOf MML_CFG_result
        Me.Controls.Add(MML_Cfg)
        Me.Text = BEST_LIB.Funzioni.labelMML


    End Sub

    Public Function getMML() As tMML
        Return meMML
    End Function

    Public Function getZAC() As tZAC
        Return meZAC
    End Function

    Private Sub MML_CFG_result(ByVal dr As DialogResult,
                                    ByVal MML As tMML,
                                    ByVal zac As tZAC)
        If dr = Windows.Forms.DialogResult.OK Then
            meMML = MML
            meZAC = zac
        End If
        Me.DialogResult = dr
    End Sub


End Class
