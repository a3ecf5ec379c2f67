' A draggable panel for one keyboard (tKBD) that shows its bus id and name, lets the user edit it
' in a configuration dialog on double-click, and removes it from the project through a context
' menu. The picture and both labels forward their mouse events to the panel, so dragging and
' double-clicking work anywhere on it. Every move, and any accepted change to the keyboard,
' refreshes the save button through ObjManager.
Imports BEST_LIB.kbd
Imports BEST_LIB.BEST_H
Imports BEST_LIB

Public Class KBDVVFP_PAN
    ''' <summary>
    ''' Keyboard shown by this panel; replaced by the dialog's copy when the user confirms with OK.
    ''' </summary>
    Dim meKBD As tKBD
    Private myCFGKBD As KBD1_CONFIG
    Private mouseOFFSET As Point
    Public Sub New(ByVal kbdCFG As tKBD)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        EliminaToolStripMenuItem.Text = Funzioni.GetMess(109)
        meKBD = kbdCFG
        update_panel()
    End Sub
    ''' <summary>
    ''' restituisce il DialogResult della configurazione
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function setCONFIG() As DialogResult
        ' A fresh dialog is built around the current keyboard on each call and disposed before
        ' returning.
        myCFGKBD = New KBD1_CONFIG(meKBD)
        myCFGKBD.ShowDialog()
        Dim myRES As DialogResult = myCFGKBD.DialogResult
        If myRES = DialogResult.OK Then
            ' The save button is refreshed only when the confirmed keyboard differs from the
            ' current one by Object.Equals, but meKBD is replaced on any OK.
            If Object.Equals(meKBD, myCFGKBD.getKBD) = False Then
                ObjManager.update_save_button()
            End If
            meKBD = myCFGKBD.getKBD
        End If
        myCFGKBD.Dispose()
        ' Runs on cancel too, so the labels always match meKBD.
        update_panel()
        Return myRES
    End Function
    Public Sub update_panel()
        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name
    End Sub

    ''' <summary>
    ''' Forwarding lets a press or drag on the picture or labels act as one on the panel itself.
    ''' </summary>
    Private Sub AlMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles FRONT_PIC.MouseMove, BUS_FRONT_LAB.MouseMove, NAME_FRONT_LAB.MouseMove
        Me.OnMouseMove(e)
    End Sub
    Private Sub AlMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles FRONT_PIC.MouseUp, BUS_FRONT_LAB.MouseUp, NAME_FRONT_LAB.MouseUp
        Me.OnMouseUp(e)
    End Sub
    Private Sub AlMouseDn(ByVal sender As Object, ByVal e As MouseEventArgs) Handles FRONT_PIC.MouseDown, BUS_FRONT_LAB.MouseDown, NAME_FRONT_LAB.MouseDown
        Me.OnMouseDown(e)
    End Sub
    Private Sub moved() Handles MyBase.LocationChanged
        ObjManager.update_save_button()
    End Sub

    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseDown
        ' Grip offset between cursor and panel corner: cursor (500,300) with location (120,80)
        ' gives (380,220), which MouseMove subtracts so the same point stays under the cursor.
        mouseOFFSET = Control.MousePosition() - CType(Me.Location, Size)
    End Sub

    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove

        ' Only a left-button drag moves the panel.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim newLoc As Point = New Point(Control.MousePosition.X - mouseOFFSET.X, Control.MousePosition.Y - mouseOFFSET.Y)
            Me.Location = newLoc
        End If

    End Sub

    Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As EventArgs) Handles FRONT_PIC.DoubleClick, BUS_FRONT_LAB.DoubleClick, NAME_FRONT_LAB.DoubleClick
        Me.OnDoubleClick(e)
    End Sub
    Private Sub KBD_PAN_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DoubleClick
        ' OK pushes the edited keyboard into the project; any other result asks the project
        ' manager to restore it.
        If setCONFIG() = DialogResult.OK Then
            Funzioni.ProjMan.update_kbd_proj(meKBD)
        Else
            Funzioni.ProjMan.restore_kbd_proj(meKBD)
        End If

    End Sub

    Private Sub EliminaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EliminaToolStripMenuItem.Click
        ' Deletion is refused with a message at the first key of type CODE or MULTI.
        For i As Integer = 0 To meKBD.keys.Count - 1
            Dim k As tKey = CType(meKBD.keys(i), tKey)
            If k.type = BEST_H.KeyType.CODE Or k.type = BEST_H.KeyType.MULTI Then
                MessageBox.Show(Funzioni.GetMess(384), Funzioni.GetMess(385), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        If MsgBox(Funzioni.GetMess(103), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Removed from the project first, then its panel, then the save button is refreshed.
            Funzioni.ProjMan.kbd_from_project -= meKBD
            ObjManager.remove_kbd_pan(meKBD)
            ObjManager.update_save_button()
        End If
    End Sub

    Private Sub FRONT_PIC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FRONT_PIC.Click

    End Sub

    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

    End Sub
End Class
