' Shows one keyboard's bus id and name on a draggable panel, opens its configuration dialog on
' double-click, and removes it from the project via the context menu. The picture and labels pass
' their mouse events to the panel, so dragging and double-clicking work anywhere on it. meKBD is
' the panel's working copy; it is reloaded from the project before editing or display, then
' written back or restored depending on the dialog result.
Imports BEST_LIB
Imports BEST_LIB.Funzioni

Public Class KBDD_PAN
    Dim meKBD As kbd.tKBD
    Dim myCFGKBD As KBDD_CONFIG
    Dim mouseOFFSET As Point

    Public Sub New(ByVal kbdCFG As kbd.tKBD)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        meKBD = kbdCFG
    End Sub

    Public Function setCONFIG() As DialogResult
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_kbd_proj(meKBD)
        myCFGKBD = New KBDD_CONFIG(meKBD)
        myCFGKBD.ShowDialog()
        Dim rit As DialogResult
        rit = myCFGKBD.DialogResult
        If rit = Windows.Forms.DialogResult.OK Then

            ' The save button is refreshed only when the dialog returns a keyboard that differs
            ' from the working copy.
            If Not Equals(meKBD, myCFGKBD.getKBD) Then
                Globals.ObjManager.update_save_button()
            End If

            meKBD = myCFGKBD.getKBD
        End If
        myCFGKBD.Dispose()
        ' Runs on both OK and cancel, so the labels always match meKBD.
        update_panel()

        Return rit
    End Function

    Public Sub update_panel(Optional ByVal fromProject As Boolean = False)
        ' After an edit in the tree the panel takes the project's copy.
        If fromProject Then ProjMan.restore_kbd_proj(meKBD)

        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name
    End Sub

    Private Sub AlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseMove, NAME_FRONT_LAB.MouseMove, BUS_FRONT_LAB.MouseMove
        OnMouseMove(e)
    End Sub

    Private Sub AlMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseUp, NAME_FRONT_LAB.MouseUp, BUS_FRONT_LAB.MouseUp
        OnMouseUp(e)
    End Sub

    Private Sub AlMouseDn(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseDown, NAME_FRONT_LAB.MouseDown, BUS_FRONT_LAB.MouseDown
        Me.OnMouseDown(e)
    End Sub

    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseDown
        ' Stores the grab point relative to the panel so the drag keeps it under the cursor: mouse
        ' at (130,70) with the panel at (100,50) gives offset (30,20); moving the mouse to
        ' (200,90) then puts the panel at (170,70).
        Me.mouseOFFSET = MousePosition - CType(Location, Size)
    End Sub

    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            Dim newPoint As Drawing.Point = New Drawing.Point(MousePosition.X - Me.mouseOFFSET.X, MousePosition.Y - Me.mouseOFFSET.Y)
            Me.Location = newPoint
        End If
    End Sub
    Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As System.EventArgs) Handles FRONT_PIC.DoubleClick, NAME_FRONT_LAB.DoubleClick, BUS_FRONT_LAB.DoubleClick
        Me.OnDoubleClick(e)
    End Sub
    ''' <summary>
    ''' Fires for every step of a drag, so any move refreshes the save button.
    ''' </summary>
    Private Sub moved() Handles MyBase.LocationChanged
        Globals.ObjManager.update_save_button()
    End Sub
    Private Sub KBD_PAN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        If setCONFIG() = Windows.Forms.DialogResult.OK Then
            ProjMan.update_kbd_proj(meKBD)
        Else
            ProjMan.restore_kbd_proj(meKBD)
        End If
    End Sub

    Private Sub EliminaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
        ' Deletion is refused as soon as one key is STRUM or SCRIPT, or is a SEQ whose first
        ' sequence entry is PULSANTE; nothing is removed in that case.
        For q As Integer = 0 To (meKBD.keys.Count - 1)
            Dim key As BEST_LIB.kbd.tKey = meKBD.keys(q)
            If (key.type = BEST_LIB.BEST_H.KeyType.STRUM) Or (key.type = BEST_LIB.BEST_H.KeyType.SCRIPT) Then
                'non ci si puo' cancellare
                MessageBox.Show(GetMess(384), GetMess(385), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf key.type = BEST_LIB.BEST_H.KeyType.SEQ Then
                Dim sp As BEST_LIB.exec_pack.soundPak = key.exPACK.payload
                If sp.seq(0).type = BEST_LIB.BEST_H.AudioType.PULSANTE Then
                    MessageBox.Show(GetMess(384), GetMess(385), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        Next

        If MsgBox(GetMess(103), MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The keyboard is taken out of the project before its panel is removed from the object
            ' manager.
            ProjMan.kbd_from_project -= meKBD
            Globals.ObjManager.remove_kbd_pan(meKBD)
            Globals.ObjManager.update_save_button()
        End If
    End Sub


End Class
