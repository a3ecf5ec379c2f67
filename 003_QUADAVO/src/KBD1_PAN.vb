' A draggable panel shows one keyboard's bus id and name, and a double-click opens its
' configuration dialog. Mouse events from the picture and both labels are passed on to the panel
' itself, so a drag that starts on any of them moves the panel, and every move updates the save
' button. Configuration starts from the project's copy of the keyboard and takes the dialog's
' keyboard only on OK. After that the keyboard is written back to the project, or restored from it
' if the dialog was not confirmed. Deletion is refused while any key is a bus call or command.
Imports BEST_LIB
Imports BEST_LIB.miu
Imports BEST_LIB.kbd
Imports BEST_LIB.BEST_H

Public Class KBD1_PAN

    Private meKBD As tKBD
    Private myCFGKBD As KBD1_CONFIG
    Dim mius As New List(Of tMIU)
    Private mouseOFFSET As Point

    Public Sub New(ByVal kbdCFG As tKBD)
        MyBase.New()
        ' mius points at the project's MIU list, and deletion later passes it to
        ' remove_ex_pack_miu_config.
        mius = ProjMan.miu
        InitializeComponent()
        meKBD = kbdCFG
    End Sub

    Public Function setCONFIG() As DialogResult
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_kbd_proj(meKBD)
        myCFGKBD = New KBD1_CONFIG(meKBD)
        myCFGKBD.ShowDialog()
        setCONFIG = myCFGKBD.DialogResult
        If setCONFIG = System.Windows.Forms.DialogResult.OK Then
            ' The save button is updated only when the dialog's keyboard differs from the panel's
            ' keyboard by Object.Equals.
            If Not Object.Equals(meKBD, myCFGKBD.getKBD) Then Call Globals.ObjManager.update_save_button()
            meKBD = myCFGKBD.getKBD
        End If
        myCFGKBD.Dispose()
        Call update_panel()
    End Function

    Public Sub update_panel(Optional ByVal fromProject As Boolean = False)
        ' After an edit in the tree the panel takes the project's copy.
        If fromProject Then ProjMan.restore_kbd_proj(meKBD)
        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name
    End Sub

    Private Sub AlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseMove, NAME_FRONT_LAB.MouseMove, BUS_FRONT_LAB.MouseMove
        Call Me.OnMouseMove(e)
    End Sub
    Private Sub AlMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseUp, NAME_FRONT_LAB.MouseUp, BUS_FRONT_LAB.MouseUp
        Call Me.OnMouseUp(e)
    End Sub
    Private Sub AlMouseDn(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseDown, NAME_FRONT_LAB.MouseDown, BUS_FRONT_LAB.MouseDown
        Call Me.OnMouseDown(e)
    End Sub
    Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As System.EventArgs) Handles FRONT_PIC.DoubleClick, NAME_FRONT_LAB.DoubleClick, BUS_FRONT_LAB.DoubleClick
        Call Me.OnDoubleClick(e)
    End Sub

    Private Sub moved() Handles Me.LocationChanged
        Call Globals.ObjManager.update_save_button()
    End Sub

    Private Sub KBD_PAN_Click(sender As Object, e As System.EventArgs) Handles Me.MouseDown
        ' Example: cursor at (300,200) with the panel at (250,180) gives an offset of (50,20), so
        ' a later cursor at (310,230) puts the panel at (260,210).
        mouseOFFSET = Control.MousePosition - CType(Me.Location, Size)
    End Sub

    Private Sub KBD_PAN_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim mpoint As Point
            mpoint = New Point(Control.MousePosition.X - mouseOFFSET.X, _
                                Control.MousePosition.Y - mouseOFFSET.Y)
            Me.Location = mpoint
        End If
    End Sub

    Private Sub KBD_PAN_DoubleClick(sender As Object, e As System.EventArgs) Handles Me.DoubleClick
        ' setCONFIG has already refreshed the labels, so this step only syncs the project.
        If Me.setCONFIG = Windows.Forms.DialogResult.OK Then
            Call ProjMan.update_kbd_proj(meKBD)
        Else
            Call ProjMan.restore_kbd_proj(meKBD)
        End If
    End Sub

    Private Sub EliminaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
        ' This check comes before the confirmation prompt, so a blocking key leaves everything in
        ' place.
        For cntkey = 0 To meKBD.keys.Count - 1
            Dim key As tKey = meKBD.keys.Item(cntkey)
            If key.type = KeyType.BUS_CALL Or _
                key.type = KeyType.COMMAND Then
                MessageBox.Show(BEST_LIB.Funzioni.GetMess(384), GetMess(385), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        If MsgBox(BEST_LIB.Funzioni.GetMess(103), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Each key's extension pack is removed from the MIU configuration before the keyboard
            ' itself leaves the project and the workspace.
            For cntkey = 0 To meKBD.keys.Count - 1
                Call ProjMan.remove_ex_pack_miu_config(meKBD.keys.Item(cntkey).exPACK, mius)
            Next
            Call Funzioni.ProjMan.kbd_from_project.remove(meKBD)
            Call Globals.ObjManager.remove_kbd_pan(meKBD)
            Call Globals.ObjManager.update_save_button()
        End If
    End Sub

End Class
