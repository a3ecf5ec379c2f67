' Shows one keyboard as a panel with its bus id and name, which can be dragged and double-clicked
' to edit. The labels and picture pass their mouse events on to the panel itself, so a drag or
' double-click works wherever it starts. An edit goes through a modal KBD1_CONFIG, and the result
' is passed back to ProjMan. Moving the panel or accepting a changed keyboard refreshes the save
' button through ObjManager.
Imports BEST_LIB
Public Class KBD1_PAN
  Dim meKBD As kbd.tKBD
  Dim myCFGKBD As KBD1_CONFIG
  ''' <summary>
  ''' The cursor position minus the panel Location, taken on mouse down, so the grabbed point stays
  ''' under the cursor while dragging.
  ''' </summary>
  Dim mouseOFFSET As Point

  Sub New(ByVal kbdCFG As kbd.tKBD)
    ' Chiamata richiesta da Progettazione Windows Form.
    InitializeComponent()

    ' Le istruzioni della procedura sono inserite dopo la chiamata a InitializeComponent().
    meKBD = kbdCFG
  End Sub

  ''' <summary>
  ''' The dialog is disposed and the labels are refreshed whatever the result; meKBD changes only on
  ''' OK.
  ''' </summary>
  Public Function setCONFIG() As Windows.Forms.DialogResult
    myCFGKBD = New KBD1_CONFIG(meKBD)
    Call myCFGKBD.ShowDialog()

    Dim res As Windows.Forms.DialogResult = myCFGKBD.DialogResult

    If res = Windows.Forms.DialogResult.OK Then
      ' The comparison must come before meKBD is overwritten; after that the two values would
      ' always match.
      If Not Object.Equals(meKBD, myCFGKBD.getKBD) Then
        ObjManager.update_save_button()
      End If
      meKBD = myCFGKBD.getKBD
    End If

    myCFGKBD.Dispose()
    Call update_panel()
    Return res
  End Function

  Sub update_panel()
    Me.BUS_FRONT_LAB.Text = "BUS " + meKBD.busid.ToString
    Me.NAME_FRONT_LAB.Text = meKBD.name
  End Sub

  Private Sub AlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseMove, FRONT_PIC.MouseMove, BUS_FRONT_LAB.MouseMove
    Me.OnMouseMove(e)
  End Sub

  Private Sub AlMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseUp, FRONT_PIC.MouseUp, BUS_FRONT_LAB.MouseUp
    Me.OnMouseUp(e)
  End Sub

  Private Sub AlMouseDn(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseDown, FRONT_PIC.MouseDown, BUS_FRONT_LAB.MouseDown
    Me.OnMouseDown(e)
  End Sub

  Private Sub moved() Handles Me.LocationChanged
    ObjManager.update_save_button()
  End Sub

  Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseDown
    ' Example: cursor at (300,200) with Location (250,180) gives an offset of (50,20).
    mouseOFFSET = Control.MousePosition - Me.Location
  End Sub

  Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
    If e.Button = Windows.Forms.MouseButtons.Left Then
      ' With offset (50,20), a cursor at (310,205) places the panel at (260,185).
      Dim pos As Point = New Point(Control.MousePosition.X - mouseOFFSET.X, Control.MousePosition.Y - mouseOFFSET.Y)
      Me.Location = pos
    End If
  End Sub

  Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As System.EventArgs) Handles NAME_FRONT_LAB.DoubleClick, FRONT_PIC.DoubleClick, BUS_FRONT_LAB.DoubleClick
    Me.OnDoubleClick(e)
  End Sub

  Private Sub KBD_PAN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
    If setCONFIG() = Windows.Forms.DialogResult.OK Then
      ProjMan.update_kbd_proj(meKBD)
    Else
      ProjMan.restore_kbd_proj(meKBD)
    End If
  End Sub

  Private Sub EliminaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
    ' One key of path or programmable type is enough to block deletion: the message is shown and
    ' nothing is removed.
    For i As Integer = 0 To meKBD.keys.Count - 1
      Dim k As kbd.tKey = meKBD.keys(i)
      If k.type = BEST_H.KeyType.kbil_path Or k.type = BEST_H.KeyType.kbil_programmable Then
        MessageBox.Show(GetMess(384), GetMess(385), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If
    Next

    If MsgBox(GetMess(103), MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = vbYes Then
      ProjMan.kbd_from_project -= meKBD
      ObjManager.remove_kbd_pan(meKBD)
      ObjManager.update_save_button()
    End If
  End Sub

End Class
