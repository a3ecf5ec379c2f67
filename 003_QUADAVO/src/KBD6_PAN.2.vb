' Shows one keyboard configuration as a draggable panel labelled with its bus id and name, and
' lets the user edit or delete it. Mouse events on the labels and picture are raised again on the
' panel itself, so dragging and double-clicking work anywhere on its surface. A double-click opens
' a modal configuration dialog through setCONFIG, then tells ProjMan to update or restore the
' keyboard depending on the result. Moves, changed configurations and deletions all mark the
' project as modified through ObjManager.
Imports BEST_LIB.kbd
Imports BEST_LIB.Funzioni
Public Class KBD6_PAN
    Private meKBD As tKBD
    Private myCFGKBD As KBD6_CONFIG
    Sub New(ByVal kbdCFG As BEST_LIB.kbd.tKBD)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        meKBD = kbdCFG
    End Sub

    ''' <summary>
    ''' A new dialog is built on the current meKBD each call. The dialog is disposed and the panel
    ''' refreshed whatever the outcome, and the result is returned so the double-click handler can
    ''' choose between update and restore.
    ''' </summary>
    Public Function setCONFIG() As System.Windows.Forms.DialogResult
        ' azzero riferimento alla form di conf.
        myCFGKBD = New KBD6_CONFIG(Me.meKBD)
        myCFGKBD.ShowDialog()
        Dim d As DialogResult
        d = myCFGKBD.DialogResult
        If d = Windows.Forms.DialogResult.OK Then
            ' FACCIO UNA VERIFICA UNIVOCA 
            If (Not Me.meKBD.Equals(Me.myCFGKBD.getKBD)) Then ObjManager.update_save_button()
            Me.meKBD = myCFGKBD.getKBD
        End If
        myCFGKBD.Dispose()
        ' aggiorno pannello
        update_panel()
        Return d
    End Function
    ' 1) aggiorna l'interfaccia di tutti i  POSSIBILI campi.
    Public Sub update_panel()
        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name
    End Sub
    Private Sub AlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BUS_FRONT_LAB.MouseMove, NAME_FRONT_LAB.MouseMove, FRONT_PIC.MouseMove
        Me.OnMouseMove(e)
    End Sub
    Private Sub AlMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BUS_FRONT_LAB.MouseUp, NAME_FRONT_LAB.MouseUp, FRONT_PIC.MouseUp
        Me.OnMouseUp(e)
    End Sub

    Private Sub AlMouseDn(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BUS_FRONT_LAB.MouseDown, NAME_FRONT_LAB.MouseDown, FRONT_PIC.MouseDown
        Me.OnMouseDown(e)
    End Sub

    Private Sub moved() Handles Me.LocationChanged
        ObjManager.update_save_button()
    End Sub
    Private mouseOFFSET As Point
    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseDown
        ' Stores the cursor position minus the panel position. For example, cursor (300,200) with
        ' Location (250,180) gives (50,20), which MouseMove subtracts so the grabbed point stays
        ' under the cursor.
        mouseOFFSET = System.Windows.Forms.Control.MousePosition - Me.Location
    End Sub
    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.Location = New Point(MousePosition.X - mouseOFFSET.X, MousePosition.Y - mouseOFFSET.Y)
    End Sub

    Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As System.EventArgs) Handles BUS_FRONT_LAB.DoubleClick, NAME_FRONT_LAB.DoubleClick, FRONT_PIC.DoubleClick
        Me.OnDoubleClick(e)
    End Sub
    Private Sub KBD_PAN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        If setCONFIG() = DialogResult.OK Then
            ProjMan.update_kbd_proj(meKBD)
        Else
            ProjMan.restore_kbd_proj(meKBD)
        End If

    End Sub

    Private Sub EliminaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
        ' prima verifico se nel kbd ho un kbdd con spie
        Dim i As Integer
        Dim k As tKey
        ' Deletion is refused, before any confirmation is asked, as soon as any key is of type
        ' KBDD_MOD or KBDD_PASS.
        For i = 0 To Me.meKBD.keys.Count - 1
            k = meKBD.keys.Item(i)
            If k.type = BEST_LIB.BEST_H.KeyType.KBDD_MOD Or k.type = BEST_LIB.BEST_H.KeyType.KBDD_PASS Then
                ' nn fare
                MessageBox.Show(GetMess(384), GetMess(385), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return

            End If
        Next
        'chiedere conferma
        If MsgBox(GetMess(103), MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ProjMan.kbd_from_project -= Me.meKBD
            ' devo eliminare il pan

            ObjManager.remove_kbd_pan(Me.meKBD)
            ObjManager.update_save_button()
        End If


    End Sub

End Class
