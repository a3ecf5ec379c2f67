Public Class KBDD_PAN

    Private meKBD As BEST_LIB.kbd.tKBD
    Private myCFGKBD As KBDD_CONFIG
    Private mius As List(Of BEST_LIB.miu.tMIU) = New List(Of BEST_LIB.miu.tMIU)
    Private mouseOFFSET As Point

    Public Sub New(ByVal kbdCFG As BEST_LIB.kbd.tKBD)
        'inizializza componenti:
        InitializeComponent()
        mius = BEST_LIB.Funzioni.ProjMan.miu
        meKBD = kbdCFG
        AddHandler EliminaToolStripMenuItem.Click, AddressOf EliminaToolStripMenuItem_Click
    End Sub

    Public Function setCONFIG() As DialogResult
        myCFGKBD = New KBDD_CONFIG(meKBD)
        myCFGKBD.ShowDialog()
        Dim res As DialogResult = myCFGKBD.DialogResult
        If res = Windows.Forms.DialogResult.OK Then
            If Not Object.Equals(meKBD, myCFGKBD.getKBD) Then
                ObjManager.update_save_button()
            End If
            meKBD = myCFGKBD.getKBD
        End If
        myCFGKBD.Dispose()
        update_panel()
        Return res
    End Function

    Public Sub update_panel()
        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name
    End Sub

    Private Sub AlMouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseMove, NAME_FRONT_LAB.MouseMove, BUS_FRONT_LAB.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub AlMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseUp, NAME_FRONT_LAB.MouseUp, BUS_FRONT_LAB.MouseUp
        Me.OnMouseUp(e)
    End Sub

    Private Sub AlMouseDn(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseDown, NAME_FRONT_LAB.MouseDown, BUS_FRONT_LAB.MouseDown
        Me.OnMouseDown(e)
    End Sub

    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseDown
        mouseOFFSET = Windows.Forms.Control.MousePosition - Me.Location
    End Sub

    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim newLOC As Point
            newLOC = New Point(MousePosition.X - mouseOFFSET.X, MousePosition.Y - mouseOFFSET.Y)
            Me.Location = newLOC
        End If
    End Sub

    Private Sub AlMouseDCK(sender As Object, e As System.EventArgs) Handles FRONT_PIC.DoubleClick, NAME_FRONT_LAB.DoubleClick, BUS_FRONT_LAB.DoubleClick
        Me.OnDoubleClick(e)
    End Sub

    Private Sub moved() Handles Me.LocationChanged
        ObjManager.update_save_button()
    End Sub

    Private Sub KBD_PAN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        If setCONFIG() = Windows.Forms.DialogResult.OK Then
            BEST_LIB.Funzioni.ProjMan.update_kbd_proj(meKBD)
        Else
            BEST_LIB.Funzioni.ProjMan.restore_kbd_proj(meKBD)
        End If
    End Sub

End Class
