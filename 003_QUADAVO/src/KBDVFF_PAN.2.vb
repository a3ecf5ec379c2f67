' A draggable panel shows one keyboard's bus id and name, and its picture and labels pass their
' mouse events to the panel, so a drag or double-click on any of them acts on the whole panel. A
' double-click opens the configuration dialog. On OK the edited keyboard replaces the held one and
' the project is updated; any other result restores it. Moving, changing or deleting the panel
' asks ObjManager to refresh the save button.
Imports BEST_LIB
Public Class KBDVFF_PAN
    Private meKBD As kbd.tKBD
    Private myCFGKBD As KBD1_CONFIG
    Dim mouseOFFSET As Point
    Public Sub New(ByVal kbdCFG As kbd.tKBD)
        InitializeComponent()
        EliminaToolStripMenuItem.Text = Funzioni.GetMess(109)
        meKBD = kbdCFG
        update_panel()
    End Sub
    Public Function setCONFIG() As DialogResult
        myCFGKBD = New KBD1_CONFIG(meKBD)
        myCFGKBD.ShowDialog()
        Dim dresult As System.Windows.Forms.DialogResult = myCFGKBD.DialogResult
        If dresult = DialogResult.OK Then
            ' The save button is refreshed only when Object.Equals finds the dialog's keyboard
            ' different, but on OK meKBD is replaced either way.
            If Not Object.Equals(meKBD, myCFGKBD.getKBD()) Then
                ObjManager.update_save_button()
            End If
            meKBD = myCFGKBD.getKBD()
        End If
        ' The dialog is disposed only after its result is read, and the labels are refreshed
        ' whatever the result.
        myCFGKBD.Dispose()
        Me.update_panel()
        Return dresult
    End Function
    Public Sub update_panel()

        BUS_FRONT_LAB.Text = "BUS " + meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name
    End Sub
    Private Sub AlMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles FRONT_PIC.MouseMove, BUS_FRONT_LAB.MouseMove, NAME_FRONT_LAB.MouseMove
        OnMouseMove(e)
    End Sub
    Private Sub AlMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles FRONT_PIC.MouseUp, BUS_FRONT_LAB.MouseUp, NAME_FRONT_LAB.MouseUp
        OnMouseUp(e)
    End Sub
    Private Sub AlMouseDn(ByVal sender As Object, ByVal e As MouseEventArgs) Handles FRONT_PIC.MouseDown, BUS_FRONT_LAB.MouseDown, NAME_FRONT_LAB.MouseDown
        OnMouseDown(e)
    End Sub
    Private Sub moved() Handles Me.LocationChanged
        ObjManager.update_save_button()
    End Sub
    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseDown

        ' Grab offset: a cursor at (150,120) over a panel at (100,100) stores (50,20), so the drag
        ' keeps that point under the cursor.
        mouseOFFSET = MousePosition - Location
    End Sub
    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Only a left-button drag moves the panel.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Me.Location = New Point(MousePosition.X - mouseOFFSET.X, MousePosition.Y - mouseOFFSET.Y)
        End If
    End Sub
    Private Sub EliminaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EliminaToolStripMenuItem.Click

        If MsgBox(Funzioni.GetMess(103), CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, MsgBoxStyle)) = MsgBoxResult.Yes Then
            ' The keyboard is taken out of the project before its panel is removed.
            Funzioni.ProjMan.kbd_from_project -= meKBD
            ObjManager.remove_kbd_pan(meKBD)
            ObjManager.update_save_button()
        End If
    End Sub
    Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As System.EventArgs) Handles BUS_FRONT_LAB.DoubleClick, NAME_FRONT_LAB.DoubleClick, FRONT_PIC.DoubleClick
        OnDoubleClick(e)
    End Sub
    Private Sub KBDVFF_PAN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        If setCONFIG() = DialogResult.OK Then
            Funzioni.ProjMan.update_kbd_proj(meKBD)
        Else
            Funzioni.ProjMan.restore_kbd_proj(meKBD)
        End If

    End Sub

End Class
