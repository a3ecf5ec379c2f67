Imports BEST_LIB

Public Class KBD1_CONFIG
  Dim mekbd As kbd.tKBD
  Dim kbd_Cfg As K1CFG_CTL


  Sub New(ByVal cfgkbd As kbd.tKBD)
    ' Chiamata richiesta da Progettazione Windows Form.
    InitializeComponent()

    mekbd = cfgkbd

        ' Le istruzioni della procedura sono inserite dopo la chiamata a InitializeComponent().
        kbd_Cfg = New K1CFG_CTL(mekbd)
    kbd_Cfg.Location = New Point(0, 0)

    AddHandler kbd_Cfg.result, AddressOf kbd_CFG_result

    Me.Controls.Add(kbd_Cfg)

    Me.Text = labelKBD1
  End Sub

  Public Function getKBD() As kbd.tKBD
    Return mekbd
  End Function

  Private Sub kbd_CFG_result(ByVal dr As Windows.Forms.DialogResult, ByVal kbd As kbd.tKBD)
    If dr = Windows.Forms.DialogResult.OK Then
      mekbd = kbd
    End If
    ' Setting DialogResult closes the modal form; on any result other than OK the config passed in
    ' is kept.
    Me.DialogResult = dr
  End Sub

End Class
