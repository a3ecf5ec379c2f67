' Hosts a SLUCFG_CTL editor for a slu.tSLU, keeping the passed value unless the control reports OK
' with a new one.
Imports BEST_LIB

Public Class SLU_CONFIG
    Dim meSLU As slu.tSLU
    Dim SLU_Cfg As SLUCFG_CTL

    Public Sub New(cfgSLU As slu.tSLU)

        InitializeComponent()
        meSLU = cfgSLU

        SLU_Cfg = New SLUCFG_CTL(meSLU)
        SLU_Cfg.Location = New Point(0, 0)
        AddHandler SLU_Cfg.result, AddressOf SLU_CFG_result

        Controls.Add(SLU_Cfg)
        Text = Funzioni.labelSLU

    End Sub

    Public Function getSLU() As slu.tSLU
        Return meSLU
    End Function

    Private Sub SLU_CFG_result(dr As DialogResult, resultSLU As slu.tSLU)

        If dr = DialogResult.OK Then
            meSLU = resultSLU
        End If
        ' Any result other than None closes a modal form, so getSLU then returns the edited value
        ' or the original.
        DialogResult = dr

    End Sub
End Class
