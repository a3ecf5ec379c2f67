''' <summary>
''' Form that hosts a ZACCFG_CTL editor for three configuration structures. OK asks the control to
''' commit, and its result event replaces the stored structures only on OK, then sets DialogResult,
''' after which callers read them through the return functions.
''' </summary>
Public Class ZAC_CONFIG

    Private meZac As BEST_LIB.zac.tZAC
    Private meSAC As BEST_LIB.sac.tSAC
    Private meMML As BEST_LIB.mml.tMML

    Private Zac_Cfg As ZACCFG_CTL

    ' Costruttore
    Public Sub New(ByVal cfgZAC As BEST_LIB.zac.tZAC, ByVal cfgSAC As BEST_LIB.sac.tSAC, ByVal cfgMML As BEST_LIB.mml.tMML)

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        meZac = cfgZAC
        meSAC = cfgSAC
        meMML = cfgMML

        Zac_Cfg = New ZACCFG_CTL(meZac, meSAC, meMML)
        Zac_Cfg.Name = "ZAC_CFG"
        Zac_Cfg.Location = New System.Drawing.Point(0, 0)
        AddHandler Zac_Cfg.result, AddressOf Me.ZAC_CFG_result

        ' If either mgpi_0 or mgpi_1 is enabled, the GPI panel and message group are locked; only
        ' when both are off are they editable.
        If meZac.mgpi_0.ENABLE Or meZac.mgpi_1.ENABLE Then
            Zac_Cfg.PAN_GPI.Enabled = False
            Zac_Cfg.MSG_GRP.Enabled = False
        Else
            Zac_Cfg.PAN_GPI.Enabled = True
            Zac_Cfg.MSG_GRP.Enabled = True
        End If

        Me.Controls.Add(Zac_Cfg)
        Me.Controls("ZAC_CFG").BringToFront()

        ' Any tipo_zac other than "AB" gets the labelZACA title.
        If Me.meZac.tipo_zac = "AB" Then
            Me.Text = BEST_LIB.Funzioni.labelZACAB
        Else
            Me.Text = BEST_LIB.Funzioni.labelZACA
        End If

    End Sub

    ' Ritorna struttua Zac
    Public Function returnZac() As BEST_LIB.zac.tZAC
        Return meZac
    End Function

    ' Ritorna struttua Sac
    Public Function returnSac() As BEST_LIB.sac.tSAC
        Return meSAC
    End Function

    ' Ritorna struttua Mml
    Public Function returnMml() As BEST_LIB.mml.tMML
        Return meMML
    End Function

    ' Conferma parametri di configurazione
    Private Sub ZAC_CFG_result(ByVal dr As Windows.Forms.DialogResult, ByVal zac As BEST_LIB.zac.tZAC, ByVal sac As BEST_LIB.sac.tSAC, ByVal mml As BEST_LIB.mml.tMML)

        ' On any other result the structures given to the constructor stay in place.
        If dr = System.Windows.Forms.DialogResult.OK Then
            meZac = zac
            meSAC = sac
            meMML = mml
        End If

        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = dr

    End Sub

    ''' <summary>
    ''' Does not close the form itself; closing waits for the control's result event.
    ''' </summary>
    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        ' Inserimento attuale nel dato
        Zac_Cfg.ok_pressed()
    End Sub

End Class
