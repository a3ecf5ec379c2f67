' Modal dialog that hosts an MIUCFG_CTL editor for one tMIU and returns the edited value through
' getMIU. OK_BUT asks the control to finish, the control raises result, and MIU_CFG_result keeps
' the tMIU only on OK before setting DialogResult, which closes the form.
Imports BEST_LIB.miu
Public Class MIU_CONFIG
    Dim meMiu As tMIU
    Dim Miu_Cfg As MIUCFG_CTL

    Public Sub New(ByVal cfgMIU As tMIU)
        InitializeComponent()
        meMiu = cfgMIU

        Miu_Cfg = New MIUCFG_CTL(meMiu)
        Miu_Cfg.Name = "MIU_CFG"
        Miu_Cfg.Location = New Point(0, 0)
        AddHandler Miu_Cfg.result, AddressOf MIU_CFG_result
        Me.Controls.Add(Miu_Cfg)
        Me.Controls("MIU_CFG").BringToFront()
        Me.Text = BEST_LIB.Funzioni.labelMIU

    End Sub

    Public Function getMIU() As tMIU
        Return meMiu
    End Function

    Private Sub MIU_CFG_result(ByVal dr As DialogResult,
                                    ByVal miu As tMIU)
        If dr = Windows.Forms.DialogResult.OK Then
            meMiu = miu
        End If
        Me.DialogResult = dr
    End Sub

    Private Sub OK_BUT_Click(sender As Object, e As EventArgs) Handles OK_BUT.Click
        Miu_Cfg.ok_pressed()
    End Sub

End Class
