' Shows one keyboard as a draggable panel with bus and name labels, and keeps its tKBD copy
' (meKBD) in step with the project held by ProjMan. Double-clicking the panel or any of its child
' controls opens the KBD1_CONFIG dialog through setCONFIG. On OK the result is written to the
' project, otherwise the project copy is used again. Mouse events from the labels and picture are
' re-raised on the panel so a drag works from any point, and moves, edits and deletions all call
' ObjManager.update_save_button.
Imports BEST_LIB.kbd
Imports BEST_LIB.Funzioni

Public Class ISP_1000_PAN
    Dim meKBD As tKBD
    Dim myCFGKBD As KBD1_CONFIG
    Dim mouseOFFSET As Point   ' offset per rispupar bene il mouse

#Region "overload"

    Public Sub New(ByVal kbdCFG As BEST_LIB.kbd.tKBD)

        InitializeComponent()

        ' Only the ATI_R variant swaps in its own front image and a 660x110 size; other types keep
        ' the designer layout.
        If kbdCFG.type = BEST_LIB.BEST_H.KbdType.ATI_R Then
            FRONT_PIC.Image = My.Resources.ATI_1000R
            Me.Width = 660
            Me.Height = 110
        End If

        'carico i valori minimi
        EliminaToolStripMenuItem.Text = GetMess(109)

        'inizializzo le variabili del controllo
        meKBD = kbdCFG
        Me.update_panel()

    End Sub

    ''' <summary>
    ''' Fires on every location change, drag steps included, so the save button reflects the moved
    ''' layout.
    ''' </summary>
    Private Sub moved() Handles Me.LocationChanged
        ObjManager.update_save_button()
    End Sub


#End Region

#Region "public interface"

    Public Function setCONFIG() As DialogResult
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_kbd_proj(meKBD)
        myCFGKBD = New KBD1_CONFIG(meKBD)
        myCFGKBD.ShowDialog()


        Dim res As DialogResult = myCFGKBD.DialogResult

        If res = Windows.Forms.DialogResult.OK Then
            ' The save button is only touched when the dialog's keyboard differs from the current
            ' copy by Equals; meKBD is replaced on OK either way.
            If Not Equals(meKBD, myCFGKBD.getKBD) Then
                ObjManager.update_save_button()
            End If
            meKBD = myCFGKBD.getKBD
        End If
        ' Runs on OK and Cancel alike, after getKBD has already been read.
        myCFGKBD.Dispose()

        Me.update_panel()

        Return res

    End Function


    Public Sub update_panel(Optional ByVal fromProject As Boolean = False)
        ' After an edit in the tree the panel takes the project's copy.
        If fromProject Then ProjMan.restore_kbd_proj(meKBD)
        ' For example busid 3 shows as "BUS 3".
        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name
    End Sub

#End Region


    ''' <summary>
    ''' Child controls pass their mouse events to the panel so drags and double-clicks on them act
    ''' like ones on the panel itself; the drag code reads the screen MousePosition, so the
    ''' child-relative coordinates in e do no harm.
    ''' </summary>
    Private Sub AlMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseMove,
                                                                                                            FRONT_PIC.MouseMove,
                                                                                                            BUS_FRONT_LAB.MouseMove
        Me.OnMouseMove(e)
    End Sub

    Private Sub AlMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseUp,
                                                                                                             FRONT_PIC.MouseUp,
                                                                                                             BUS_FRONT_LAB.MouseUp
        Me.OnMouseUp(e)
    End Sub

    Private Sub AlMouseDn(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NAME_FRONT_LAB.MouseDown,
                                                                                                             FRONT_PIC.MouseDown,
                                                                                                             BUS_FRONT_LAB.MouseDown
        Me.OnMouseDown(e)
    End Sub

    Private Sub AlMouseDCK(ByVal sender As Object, ByVal e As System.EventArgs) Handles NAME_FRONT_LAB.DoubleClick,
                                                                                                             FRONT_PIC.DoubleClick,
                                                                                                             BUS_FRONT_LAB.DoubleClick
        Me.OnDoubleClick(e)
    End Sub

#Region "mouse handling"


    Private Sub KBD_PAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseDown
        ' Offset of the cursor from the panel's top-left corner, e.g. cursor at (500,300) with the
        ' panel at (420,260) gives (80,40).
        mouseOFFSET = MousePosition - Me.Location()
    End Sub

    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Keeps that offset while dragging: with offset (80,40), the cursor at (510,320) puts
            ' the panel at (430,280).
            Dim newPoint As New Point(MousePosition.X - mouseOFFSET.X,
                                      MousePosition.Y - mouseOFFSET.Y)
            Me.Location = newPoint
        End If
    End Sub

    Private Sub KBD_PAN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        Dim res As DialogResult = Me.setCONFIG()
        If res = Windows.Forms.DialogResult.OK Then
            ProjMan.update_kbd_proj(meKBD)
        Else
            ProjMan.restore_kbd_proj(meKBD)
        End If
    End Sub

#End Region

    Private Sub EliminaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
        ' Deletion is refused outright, before any confirmation, if any key is MASTER or AUX.
        For i As Integer = 0 To meKBD.keys.Count - 1
            Dim k As tKey = meKBD.keys(i)
            If k.type = BEST_LIB.BEST_H.KeyType.MASTER Or k.type = BEST_LIB.BEST_H.KeyType.AUX Then
                Dim mess As String = GetMess(384)
                Dim caption As String = GetMess(385)
                MessageBox.Show(mess, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        If MsgBox(GetMess(103), CType((MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo), MsgBoxStyle)) = MsgBoxResult.Yes Then
            ' After Yes, meKBD is subtracted from the project's keyboard list and its panel is
            ' removed through ObjManager.
            ProjMan.kbd_from_project -= meKBD
            ObjManager.remove_kbd_pan(meKBD)
            ObjManager.update_save_button()
        End If
    End Sub

End Class
