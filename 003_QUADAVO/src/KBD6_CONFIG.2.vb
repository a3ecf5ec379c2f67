Imports BEST_LIB
Public Class KBD6_CONFIG

    Dim mekbd As kbd.tKBD
    Dim kbd_Cfg As K6CFG_CTL
    Public Sub New(ByVal cfgkbd As kbd.tKBD)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        mekbd = cfgkbd
        kbd_Cfg = New K6CFG_CTL(mekbd)
        kbd_Cfg.Location = New Point(0, 0)
        AddHandler kbd_Cfg.result, AddressOf kbd_CFG_result
        Me.Controls.Add(kbd_Cfg)
        Me.Text = Funzioni.labelKBD6
    End Sub
    Public Function getKBD() As kbd.tKBD
        Return mekbd
    End Function

    Private Sub kbd_CFG_result(ByVal dr As DialogResult, ByVal kbd As kbd.tKBD)
        ' On cancel getKBD keeps returning the data passed in.
        If dr = Windows.Forms.DialogResult.OK Then
            mekbd = kbd
        End If
        ' Setting DialogResult closes a modal form, so any panel result ends the dialog.
        Me.DialogResult = dr

    End Sub
End Class
