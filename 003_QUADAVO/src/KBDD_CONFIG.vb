Imports BEST_LIB.kbd
Imports BEST_LIB.Funzioni
Friend Class KBDD_CONFIG
    Private mekbd As tKBD 

    Private kbd_Cfg As KDCFG_CTL

    Public Sub New(ByVal cfgkbd As BEST_LIB.kbd.tKBD)
        'on recupera i dati di configurazione.
        ' The InitializeComponent() call is required for Windows Forms designer support.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mekbd = cfgkbd
        kbd_Cfg = New KDCFG_CTL(mekbd)
        kbd_Cfg.Location = New Point(0, 0)
        AddHandler kbd_Cfg.result, AddressOf kbd_CFG_result
        Me.Controls.Add(kbd_Cfg)
        Me.Text = labelKBDD
    End Sub

    ''' <summary>
    ''' Still returns the constructor's tKBD unless OK was reported.
    ''' </summary>
    Public Function getKBD() As BEST_LIB.kbd.tKBD
        Return mekbd
    End Function


    ''' <summary>
    ''' Only OK replaces the stored keypad, and any other result keeps the one passed in. Setting
    ''' DialogResult closes the form when it is shown modally.
    ''' </summary>
    Private Sub kbd_CFG_result(ByVal dr As DialogResult, ByVal kbd As tKBD)
        If dr = Windows.Forms.DialogResult.OK Then
            mekbd = kbd
        End If
        Me.DialogResult = dr
    End Sub

End Class
