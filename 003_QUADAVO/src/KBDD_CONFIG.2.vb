' Hosts a KDCFG_CTL editor in a dialog for one keyboard. It keeps the original keyboard or the
' edited one, and getKBD returns it once the control has reported its result.
Imports BEST_LIB.kbd
Imports BEST_LIB.Funzioni

Friend Class KBDD_CONFIG
    Private mekbd As tKBD
    Private kbd_Cfg As KDCFG_CTL
    Public Sub New(ByVal cfgkbd As tKBD)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.mekbd = cfgkbd
        Me.kbd_Cfg = New KDCFG_CTL(mekbd)
        kbd_Cfg.Location = New Point(0, 0)
        AddHandler kbd_Cfg.result, AddressOf kbd_CFG_result
        Me.Controls.Add(kbd_Cfg)
        Me.Text = labelKBDD
    End Sub
    Public Function getKBD() As tKBD
        Return Me.mekbd
    End Function
    Private Sub kbd_CFG_result(ByVal dr As System.Windows.Forms.DialogResult, ByVal kbd As BEST_LIB.kbd.tKBD)
        If dr = Windows.Forms.DialogResult.OK Then
            Me.mekbd = kbd
        End If
        ' Setting DialogResult closes a form shown modally, so the control's result event ends
        ' ShowDialog.
        Me.DialogResult = dr
    End Sub
End Class
