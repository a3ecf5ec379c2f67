Imports BEST_LIB.Funzioni

Public Class KBDVVFP_PAN

    Private meKBD As BEST_LIB.kbd.tKBD
    Private myCFGKBD As KBD1_CONFIG
    Private mius As New List(Of BEST_LIB.miu.tMIU)
    Public Sub New(ByVal kbdCFG As BEST_LIB.kbd.tKBD)
        'Chiamata richiesta da Progettazione Windows Form.
        Me.InitializeComponent()
        mius = BEST_LIB.Funzioni.ProjMan.miu
        Me.EliminaToolStripMenuItem.Text = BEST_LIB.Funzioni.GetMess(109)
        meKBD = kbdCFG
        update_panel()
    End Sub

    Public Function setCONFIG() As DialogResult
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_kbd_proj(meKBD)

        myCFGKBD = New KBD1_CONFIG(meKBD)
        myCFGKBD.ShowDialog()
        Dim res As DialogResult = myCFGKBD.DialogResult
        If res = DialogResult.OK Then
            If Not Equals(meKBD, myCFGKBD.getKBD) Then
                ObjManager.update_save_button()
            End If
            meKBD = myCFGKBD.getKBD
        End If
        myCFGKBD.Dispose()
        update_panel()

        Return res

    End Function

    Public Sub update_panel(Optional ByVal fromProject As Boolean = False)
        ' After an edit in the tree the panel takes the project's copy.
        If fromProject Then ProjMan.restore_kbd_proj(meKBD)

        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name

    End Sub

    Private Sub AlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseMove, BUS_FRONT_LAB.MouseMove, FRONT_PIC.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub AlMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseUp, BUS_FRONT_LAB.MouseUp, FRONT_PIC.MouseUp
        Me.OnMouseUp(e)
    End Sub

    Private Sub AlMouseDn(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseDown, BUS_FRONT_LAB.MouseDown, FRONT_PIC.MouseDown
        Me.OnMouseDown(e)
    End Sub

    Private Sub moved() Handles Me.LocationChanged
        ObjManager.update_save_button()
    End Sub
    Private mouseOFFSET As Point

    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseDown
        mouseOFFSET = MousePosition - Me.Location
    End Sub

    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim newloc As New System.Drawing.Point(MousePosition.X - mouseOFFSET.X, MousePosition.Y - mouseOFFSET.Y)
            Me.Location = newloc
        End If
    End Sub

    Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As System.EventArgs) Handles NAME_FRONT_LAB.DoubleClick, BUS_FRONT_LAB.DoubleClick, FRONT_PIC.DoubleClick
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

        For z As Integer = 0 To meKBD.keys.Count - 1
            Dim key As BEST_LIB.kbd.tKey = meKBD.keys(z)
            If key.type = BEST_LIB.BEST_H.KeyType.KS8_SWITCH_KEY Or key.type = BEST_LIB.BEST_H.KeyType.KS8_CALL_KEY Then
                MessageBox.Show(BEST_LIB.Funzioni.GetMess(384), BEST_LIB.Funzioni.GetMess(385), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        If MsgBox(BEST_LIB.Funzioni.GetMess(103), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For z As Integer = 0 To meKBD.keys.Count - 1
                ProjMan.remove_ex_pack_miu_config(meKBD.keys(z).exPACK, mius)
            Next
            ProjMan.kbd_from_project -= meKBD
            ObjManager.remove_kbd_pan(meKBD)
            ObjManager.update_save_button()

        End If

    End Sub
End Class
