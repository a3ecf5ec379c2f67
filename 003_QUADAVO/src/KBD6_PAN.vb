Imports BEST_LIB

Public Class KBD6_PAN

    Private meKBD As BEST_LIB.kbd.tKBD
    Private myCFGKBD As KBD6_CONFIG
    Dim mius As New List(Of BEST_LIB.miu.tMIU)

    Private mouseOFFSET As Point

    Public Sub New(ByVal kbdCFG As BEST_LIB.kbd.tKBD)

        InitializeComponent() 'inizializzo il mio pannellino
        mius = ProjMan.miu
        meKBD = kbdCFG

    End Sub

    Public Function setCONFIG() As DialogResult
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_kbd_proj(meKBD)

        myCFGKBD = New KBD6_CONFIG(meKBD)
        myCFGKBD.ShowDialog()
        'quando esco
        setCONFIG = myCFGKBD.DialogResult
        ' MsgBoxResult.Ok and DialogResult.OK both have the value 1.
        If setCONFIG = MsgBoxResult.Ok Then
            ' Compare before overwriting meKBD, or a change could never be seen.
            If Not meKBD.Equals(myCFGKBD.getKBD()) = True Then
                ObjManager.update_save_button()
            End If
            meKBD = myCFGKBD.getKBD()
        End If
        myCFGKBD.Dispose()
        ' This runs on cancel as well, so the labels always show meKBD.
        update_panel()
        Return setCONFIG

    End Function

    Public Sub update_panel(Optional ByVal fromProject As Boolean = False)
        ' After an edit in the tree the panel takes the project's copy.
        If fromProject Then ProjMan.restore_kbd_proj(meKBD)

        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name

    End Sub

    ''' <summary>
    ''' The picture and labels cover most of the panel, so their mouse events are passed on to the
    ''' panel's own drag handlers.
    ''' </summary>
    Private Sub AlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                                        Handles FRONT_PIC.MouseMove, BUS_FRONT_LAB.MouseMove, NAME_FRONT_LAB.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub AlMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                                        Handles FRONT_PIC.MouseUp, BUS_FRONT_LAB.MouseUp, NAME_FRONT_LAB.MouseUp
        Me.OnMouseUp(e)
    End Sub

    Private Sub AlMouseDn(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                                        Handles FRONT_PIC.MouseDown, BUS_FRONT_LAB.MouseDown, NAME_FRONT_LAB.MouseDown
        Me.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' This fires on every drag step, so the project is marked unsaved as soon as the panel moves.
    ''' </summary>
    Private Sub moved() Handles Me.LocationChanged
        ObjManager.update_save_button()
    End Sub

    ''' <summary>
    ''' The offset mixes screen coordinates with the panel's parent coordinates, so dragging only
    ''' tracks correctly while the parent stays still.
    ''' </summary>
    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseDown
        'salva l' horizontal and vertical offset between the mouse and the picturebox
        mouseOFFSET = Control.MousePosition - Me.Location
    End Sub

    ''' <summary>
    ''' Example: mouse at (500,300) and panel at (120,80) give offset (380,220); moving the mouse to
    ''' (510,305) puts the panel at (130,85).
    ''' </summary>
    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If (e.Button = System.Windows.Forms.MouseButtons.Left) Then
            'calculate new location considering the old mouse location offset
            Dim newLocation As New System.Drawing.Point(System.Windows.Forms.Control.MousePosition.X - mouseOFFSET.X, _
                                                        System.Windows.Forms.Control.MousePosition.Y - mouseOFFSET.Y)

            Me.Location = newLocation

        End If
    End Sub

    Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As System.EventArgs) Handles FRONT_PIC.DoubleClick, BUS_FRONT_LAB.DoubleClick, NAME_FRONT_LAB.DoubleClick
        Me.OnDoubleClick(e)
    End Sub

    Private Sub KBD_PAN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        'apri la configurazione del pannello
        Dim m_res As DialogResult = setCONFIG()
        If m_res = Windows.Forms.DialogResult.OK Then
            ProjMan.update_kbd_proj(meKBD)
        Else
            ProjMan.restore_kbd_proj(meKBD)
        End If
    End Sub

    Private Sub EliminaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
        For i As Integer = 0 To (meKBD.keys.Count - 1)
            Dim tempKEY As kbd.tKey = meKBD.keys(i)
            ' An ETH or CMD key stops the deletion before the user is asked to confirm.
            If tempKEY.type = KeyType.ETH_KEY Or tempKEY.type = KeyType.CMD_KEY Then
                MessageBox.Show(GetMess(384), GetMess(385), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        If MsgBox(GetMess(103), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For i As Integer = 0 To (meKBD.keys.Count - 1)
                'rimuovo dalla master list e dalle liste dei vari bus
                ProjMan.remove_ex_pack_miu_config(meKBD.keys(i).exPACK, mius)
            Next
            ProjMan.kbd_from_project -= meKBD 'la funzione controlla se kbd.pack e' uguale...altrimenti non lo elimina
            ObjManager.remove_kbd_pan(meKBD)
            ObjManager.update_save_button()
        End If

    End Sub

End Class
