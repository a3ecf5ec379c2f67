Imports BEST_LIB.sac
Imports BEST_LIB.zac

Public Class SAC_CONFIG
    Dim meSAC As tSAC
    Dim meZAC As tZAC
    Dim SAC_Cfg As SACCFG_CTL

    Public Sub New(ByVal cfgSAC As tSAC, ByVal cfgZAC As tZAC)
        InitializeComponent()
        meSAC = cfgSAC
        meZAC = cfgZAC
        SAC_Cfg = New SACCFG_CTL(meSAC, meZAC)
        SAC_Cfg.Location = New Point(0, 0)
        AddHandler SAC_Cfg.result, AddressOf SAC_CFG_result
        Me.Controls.Add(SAC_Cfg)
        Me.Text = BEST_LIB.Funzioni.labelSAC


    End Sub

    Public Function getSAC() As tSAC
        Return meSAC
    End Function

    Public Function getZAC() As tZAC
        Return meZAC
    End Function

    ''' <summary>
    ''' SAC and ZAC are replaced together, only on OK (the ZAC carries auto_vol). Setting
    ''' DialogResult closes the modal form.
    ''' </summary>
    Private Sub SAC_CFG_result(ByVal dr As DialogResult,
                                    ByVal SAC As tSAC,
                                    ByVal zac As tZAC)
        If dr = Windows.Forms.DialogResult.OK Then
            meSAC = SAC
            meZAC = zac
        End If
        Me.DialogResult = dr
    End Sub


End Class
