Imports BEST_LIB.kbd
Imports BEST_LIB
Public Class KBD1_CONFIG
    Dim mekbd As tKBD

    Dim kbd_Cfg As K1CFG_CTL

    Public Sub New(ByVal cfgkbd As tKBD)

        ' This call is required by the designer.
        InitializeComponent()

        mekbd = cfgkbd

        ' crea il controllo d'interfaccia usato per configurare il dial/kbd
        kbd_Cfg = New K1CFG_CTL(mekbd)
        kbd_Cfg.Location = New Point(0, 0)
        AddHandler kbd_Cfg.result, AddressOf kbd_CFG_result
        Me.Controls.Add(kbd_Cfg)
        Me.Text = labelKBD1

    End Sub

    ''' <summary>
    ''' Returns the settings passed to New unless the control reported OK.
    ''' </summary>
    Public Function getKBD() As tKBD
        Return mekbd
    End Function

    ''' <summary>
    ''' Only an OK result replaces mekbd; any result is copied to DialogResult, which ends a
    ''' ShowDialog call.
    ''' </summary>
    Private Sub kbd_CFG_result(ByVal dr As System.Windows.Forms.DialogResult, ByVal kbd As tKBD)
        If dr = Windows.Forms.DialogResult.OK Then
            mekbd = kbd
        End If

        Me.DialogResult = dr
    End Sub

End Class
