Imports BEST_LIB

Public Class DIAL_CFG

    ' attributes


    ' private members
    ''' <summary>
    ''' Oggetto che contiene le caratteristiche della selezione per Dialer
    ''' </summary>
    ''' <remarks></remarks>
    Private meENTRY As sel.tDABENTRY


    ' public methods
    ''' <summary>
    ''' Costruttore parametrico: associo il box di selezione passato alla classe
    ''' </summary>
    ''' <param name="cfgSEL">Oggetto contenente le informazioni sulla selezione originale</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal cfgSEL As sel.tDABENTRY)

        ' questa chiamata serve al concetto progettuale
        InitializeComponent()

        ' aggiungo classe
        meENTRY = cfgSEL

        ' aggiorno elenco id. selezione
        update_sel_id_cmb()

        ' aggiorno le possibili destinazioni
        update_destinations()

    End Sub

    ''' <summary>
    ''' Restituisce la configurazione del Dialer
    ''' </summary>
    ''' <returns>Nuova configurazione</returns>
    ''' <remarks></remarks>
    Public Function getResult() As sel.tDABENTRY

        ' After a completed save_state this is the reinitialised entry, not the destination and ID
        ' the user confirmed.
        Return meENTRY

    End Function

    ''' <summary>
    '''     Aggiorna la combo box degli ID ammissibili
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub update_sel_id_cmb()

        Dim i As Integer

        ' pulisce e aggiunge le opzioni valide
        SEL_ID_CMB.Items.Clear()
        ' Only IDs 1 to 999 are offered. The current ID is kept even when not valid, so the
        ' selection below can find it.
        For i = 1 To 999
            ' aggiungo solo gli ID validi ed il corrente, se diverso
            If Funzioni.ProjMan.valid_dab_id.Contains(i) Or i = meENTRY.id Then
                SEL_ID_CMB.Items.Add(i)
            End If
        Next

        ' aggiorna selezione
        SEL_ID_CMB.SelectedItem = meENTRY.id

    End Sub

    ''' <summary>
    '''     Aggiorna le possibili destinazioni selezionabili in combo box
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub update_destinations()

        ' pulisce e aggiunge le opzioni valide possibili
        DEST_CMB.Items.Clear()

        For Each itm As Strutture.BusItem In Funzioni.ProjMan.all_possible_destinations
            ' Only the description text is listed, so the destination is saved as that text and is
            ' reselected only on an exact match.
            DEST_CMB.Items.Add(itm.description)
        Next

        ' aggiorna selezione
        DEST_CMB.SelectedItem = meENTRY.dest

    End Sub

    ''' <summary>
    ''' Salva le modifiche compiute sulla configurazione modificata in GO
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub save_state()

        ' devo alterare SOLO l'ID di selezione che ho selezionato passato
        ' dal box delle destinazioni
        If DEST_CMB.SelectedIndex >= 0 Then
            ' The destination is written before the ID is checked, so a missing ID leaves it
            ' changed here but not stored in ProjMan.
            meENTRY.dest = DEST_CMB.SelectedItem.ToString
        Else
            ' selezione fashull
            MsgBox(Funzioni.GetMess(122), MsgBoxStyle.Critical)
            Exit Sub
        End If
        If SEL_ID_CMB.SelectedIndex >= 0 Then
            ' The items are integers, so the text converts back without loss.
            meENTRY.id = CInt(SEL_ID_CMB.SelectedItem.ToString)
        Else
            ' selezione fashull
            MsgBox(Funzioni.GetMess(117), MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' attualizzo la configurazione su Funzioni
        Funzioni.ProjMan.dab_entry = meENTRY
        ' Reinitialise the dialog's entry with the first valid ID, so the reloads below show a
        ' fresh selection instead of the entry just stored.
        meENTRY.init(Funzioni.ProjMan.valid_dab_id.Item(0))

        ' aggiorno elenco id. selezione
        update_sel_id_cmb()

        ' aggiorno le possibili destinazioni
        update_destinations()

    End Sub

    ''' <summary>
    ''' Salvataggio modifiche
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click

        ' salva lo stato
        save_state()

    End Sub

    ''' <summary>
    ''' Cancellazione modifiche
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click

        ' chiudo la pagina
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub



End Class
