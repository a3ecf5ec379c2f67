' Edits one selection entry (sel.tDABENTRY): its numeric id and its destination. The constructor
' keeps the entry and fills the two combo boxes from the project's valid ids and destinations. On
' OK, save_state checks both choices, writes them into the entry and hands it to
' Funzioni.ProjMan.dab_entry. It then resets the entry to the first valid id and refills the
' combos, ready for a new entry.
#Region " Imports "
Option Explicit On
Option Strict On
Imports BEST_LIB
#End Region

Public Class DIAL_CFG

#Region " Declarations "
    ''' <summary>
    ''' Working entry: filled by the constructor, changed by save_state and returned by getResult.
    ''' </summary>
    Dim meENTRY As sel.tDABENTRY
    Public Function getResult() As sel.tDABENTRY
        Return meENTRY
    End Function
#End Region

#Region " Costrutture/Distruttore/Load "

    Public Sub New(ByVal cfgSEL As sel.tDABENTRY)
        InitializeComponent()
        'applichiamo lo stato corrent ed aggiorniamo eventuali servizi rimossi neal frattempo
        meENTRY = cfgSEL
        '
        update_sel_id_cmb()
        update_destinations()
    End Sub

#End Region

#Region " Methods "

#Region " Aggiornamento Form "

    Public Sub update_sel_id_cmb()
        SEL_ID_CMB.Items.Clear()
        For cnt As Integer = 1 To 999
            ' The entry's own id is listed even if it is no longer valid, so it can still be shown
            ' selected; an id outside 1 to 999 is never listed, and then nothing is selected.
            If Funzioni.ProjMan.valid_dab_id.Contains(cnt) Or cnt = meENTRY.id Then
                SEL_ID_CMB.Items.Add(cnt)
            End If
        Next
        SEL_ID_CMB.SelectedItem = meENTRY.id
    End Sub

    Public Sub update_destinations()
        DEST_CMB.Items.Clear()
        Dim myList As List(Of Strutture.BusItem)
        Dim dList = Funzioni.ProjMan.all_possible_destinations
        myList = New List(Of Strutture.BusItem)
        For Each itm In dList
            myList.Add(itm)
        Next
        ' Sorted by description so the combo is alphabetical; the combo holds only description
        ' strings, so dest is matched by text.
        myList.Sort(Function(x, y) x.description.CompareTo(y.description))
        For Each itm In myList
            DEST_CMB.Items.Add(itm.description)
        Next
        DEST_CMB.SelectedItem = meENTRY.dest
    End Sub


#End Region

#Region " Salvataggio Parametri "

    Public Sub save_state()

        ' Destination is checked before id, so if only the id is missing, dest has already been
        ' written into meENTRY.
        If DEST_CMB.SelectedIndex >= 0 Then
            meENTRY.dest = DEST_CMB.SelectedItem.ToString
        Else
            MsgBox(Funzioni.GetMess(122), MsgBoxStyle.Critical)
            Exit Sub
        End If


        If SEL_ID_CMB.SelectedIndex >= 0 Then
            meENTRY.id = CInt(SEL_ID_CMB.SelectedItem.ToString)
        Else
            MsgBox(Funzioni.GetMess(117), MsgBoxStyle.Critical)
            Exit Sub
        End If

        'se arriviamo qui è tutto ok!!!
        Funzioni.ProjMan.dab_entry = meENTRY
        ' Needs valid_dab_id to hold at least one id, because Item(0) is read directly.
        meENTRY.init(Funzioni.ProjMan.valid_dab_id.Item(0))
        '
        update_sel_id_cmb()
        update_destinations()
    End Sub

#End Region

#End Region

#Region " Eventi "


    Private Sub OK_BUT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        save_state()
    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        ' OK sets no DialogResult; only Cancel closes the dialog this way.
        Me.DialogResult = DialogResult.Cancel
    End Sub

#End Region

End Class
