' A dialog window hosts a configuration control built from the three configuration records passed
' in, and hands the current records back through three getter functions. When the control raises
' its result event, the records are replaced only on OK, and the form's DialogResult is set, which
' closes the form when it is shown modally. The window's OK button hands off to the control.
Imports BEST_LIB
Public Class ZAC_CONFIG

    Dim meZac As zac.tZAC
    Dim meSAC As sac.tSAC
    Dim meMML As mml.tMML
    Dim Zac_Cfg As ZACCFG_CTL

    Sub New(ByVal cfgZAC As zac.tZAC, ByVal cfgSAC As sac.tSAC, ByVal cfgMML As mml.tMML)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        meZac = cfgZAC
        meSAC = cfgSAC
        meMML = cfgMML

        Zac_Cfg = New ZACCFG_CTL(meZac, meSAC, meMML)
        Zac_Cfg.Name = "ZAC_CFG"
        Zac_Cfg.Location = New Point(0, 0)
        AddHandler Zac_Cfg.result, AddressOf ZAC_CFG_result

        ' When either mgpi_0 or mgpi_1 ENABLE is set, the GPI panel and message group are locked.
        If (CInt(meZac.mgpi_0.ENABLE Or meZac.mgpi_1.ENABLE)) Then
            Zac_Cfg.PAN_GPI.Enabled = False
            Zac_Cfg.MSG_GRP.Enabled = False
        Else
            Zac_Cfg.PAN_GPI.Enabled = True
            Zac_Cfg.MSG_GRP.Enabled = True
        End If

        Me.Controls.Add(Zac_Cfg)
        ' This looks the control up by the Name assigned above, so the two strings must match.
        Me.Controls.Item("ZAC_CFG").BringToFront()

        If meZac.tipo_zac = "AB" Then
            Text = Funzioni.labelZACAB
        Else
            Text = Funzioni.labelZACA
        End If

    End Sub
    Public Function returnZac() As zac.tZAC
        Return meZac
    End Function

    Public Function returnSac() As sac.tSAC
        Return meSAC
    End Function

    Public Function returnMml() As mml.tMML
        Return meMML
    End Function

    Private Sub ZAC_CFG_result(ByVal dr As DialogResult, ByVal zac As zac.tZAC, ByVal sac As sac.tSAC, ByVal mml As mml.tMML)

        ' On any other result, the held records keep their constructor values.
        If dr = DialogResult.OK Then
            meZac = zac
            meSAC = sac
            meMML = mml
        End If

        Me.DialogResult = dr

    End Sub

    Private Sub OK_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_BUT.Click
        ' The form closes only if the control then raises result, which ZAC_CFG_result handles.
        Zac_Cfg.ok_pressed()
    End Sub
End Class
