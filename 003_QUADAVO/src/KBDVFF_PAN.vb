Imports BEST_LIB.kbd
Imports BEST_LIB.Funzioni

Public Class KBDVFF_PAN
    Private meKBD As tKBD
    Private myCFGKBD As KBD1_CONFIG
    Private mius As New List(Of BEST_LIB.miu.tMIU)
    Private mouseOFFSET As Point 'per la gestione del trascinamento col mouse
    Private Sub moved() Handles Me.LocationChanged
        'indico la modifica
        ObjManager.update_save_button()
    End Sub
    Public Sub New(ByVal kbdCFG As tKBD)

        ' The InitializeComponent() call is required for Windows Forms designer support.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mius = BEST_LIB.Funzioni.ProjMan.miu
        EliminaToolStripMenuItem.Text = BEST_LIB.Funzioni.GetMess(109)
        meKBD = kbdCFG
        update_panel()

    End Sub
    Public Function setCONFIG() As System.Windows.Forms.DialogResult
        ' The tree's editors store into the project: start from the project's copy.
        ProjMan.restore_kbd_proj(meKBD)
        myCFGKBD = New KBD1_CONFIG(meKBD)
        myCFGKBD.ShowDialog()
        Dim result As DialogResult
        result = myCFGKBD.DialogResult
        If result = Windows.Forms.DialogResult.OK Then
            'qui il dialogo dice al manager che qualcosa e' cambiata
            ' bisogna quindi chiedere di che tipo e in che pannello
            'verificando il cambiamento stesso
            If Not Object.Equals(meKBD, myCFGKBD.getKBD()) Then
                ObjManager.update_save_button()
            End If
            meKBD = myCFGKBD.getKBD()
        End If
        ' Values are read before Dispose, because a dialog shown with ShowDialog is not disposed
        ' when it closes.
        myCFGKBD.Dispose()
        update_panel()
        Return result

    End Function
#Region "gestione positions"
    Public Sub update_panel(Optional ByVal fromProject As Boolean = False)
        ' After an edit in the tree the panel takes the project's copy.
        If fromProject Then ProjMan.restore_kbd_proj(meKBD)
        BUS_FRONT_LAB.Text = "BUS " & meKBD.busid
        NAME_FRONT_LAB.Text = meKBD.name
    End Sub
    'i controlli contenuti nel pannello si comportano tutti come il pannello stesso
    Private Sub AlMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseMove, NAME_FRONT_LAB.MouseMove, BUS_FRONT_LAB.MouseMove
        'richiamo 
        Me.OnMouseMove(e)
    End Sub
    Private Sub AlMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseUp, NAME_FRONT_LAB.MouseUp, BUS_FRONT_LAB.MouseUp
        'richiamo 
        Me.OnMouseUp(e)
    End Sub
    ''' <summary>
    ''' Forwarded so that a press on any child also records the drag offset. The handlers read the
    ''' screen MousePosition, so the child-relative coordinates in e do not matter.
    ''' </summary>
    Private Sub AlMouseDn(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FRONT_PIC.MouseDown, NAME_FRONT_LAB.MouseDown, BUS_FRONT_LAB.MouseDown
        'richiamo 
        Me.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' The offset is the cursor's screen position minus the panel's location, so dragging keeps the
    ''' grabbed point under the cursor. For example, location (100,50) and cursor (400,300) give an
    ''' offset of (300,250).
    ''' </summary>
    Private Sub KBD_PAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseDown
        'salva la posizione corrente del mouse nella variabile mouseOFFSET
        mouseOFFSET = MousePosition - CType(Me.Location, Size)
    End Sub

    Private Sub KBD_PAN_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Only a left-button drag moves the panel, which leaves the right button to the context
        ' menu.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim mousePos As Point
        ' muove il controllo sulla posizione corrente del mouse - offset
        mousePos = New Point(MousePosition.X - mouseOFFSET.X, MousePosition.Y - mouseOFFSET.Y)
        ' Setting Location raises LocationChanged, and moved() then calls update_save_button.
        Me.Location = mousePos
        'lancia evento movimento e lui stesso notifichera'.
        'indica il movimento che poi salva il progetto!!!!
    End Sub

    Private Sub EliminaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
        If MsgBox(GetMess(103), MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ProjMan.remove_ex_pack_miu_config(meKBD.keys(0).exPACK, mius)
            ProjMan.kbd_from_project = Me.meKBD
            ObjManager.remove_kbd_pan(meKBD)
            ObjManager.update_save_button()
        End If


    End Sub

#End Region

    Private Sub AlMouseDCK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FRONT_PIC.DoubleClick, NAME_FRONT_LAB.DoubleClick, BUS_FRONT_LAB.DoubleClick
        OnDoubleClick(e)
    End Sub

    Private Sub KBDVFF_PAN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' Any result other than OK, including closing the dialog, takes the restore branch.
        If setCONFIG() = Windows.Forms.DialogResult.OK Then
            ProjMan.update_kbd_proj(meKBD)
        Else
            'devo tornare indietro il cursore!!!
            ProjMan.restore_kbd_proj(meKBD)
        End If


    End Sub
End Class
