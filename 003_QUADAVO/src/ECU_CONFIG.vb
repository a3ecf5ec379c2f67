Imports BEST_LIB

Public Class ECU_CONFIG
    Private meECU As ecu.tECU
    Private ECU_Cfg As ECUCFG_CTL
    ' Se ECU valido esegue la configurazione
    Public Sub New(ByVal cfgECU As ecu.tECU)
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le inizializzazioni dopo la chiamata a InitializeComponent().
        ' ECUCFG_CTL
        meECU = cfgECU
        ECU_Cfg = New ECUCFG_CTL(meECU)
        ECU_Cfg.Location = New Point(0, 0)
        AddHandler ECU_Cfg.result, AddressOf ECU_CFG_result
        ' aggiunge user control al draw corrente

        Controls.Add(ECU_Cfg)
        Text = Funzioni.labelECU


    End Sub
    Public Function getECU() As ecu.tECU
        Return meECU
    End Function

    'result 
    Private Sub ECU_CFG_result(ByVal dr As DialogResult, ByVal newECU As ecu.tECU)
        ' Any other result keeps the unit passed to the constructor, so getECU returns it
        ' unchanged.
        If dr = Windows.Forms.DialogResult.OK Then
            meECU = newECU 'assegna nuova cfg
        End If
        ' Assigning DialogResult closes the form when it was opened with ShowDialog, and gives
        ' this outcome to the caller.
        Me.DialogResult = dr 'ritorna il risultato
    End Sub
End Class
