' Lets the user duplicate an existing keyboard station. Selecting one in the list builds a new
' tKBD from its type and copies its bus, name, mic and music flags and key list into it, then
' shows those values in the editable controls. The free-address list is refilled from the project
' manager whenever the selection or the bus radio button changes. Clicking clone writes the edited
' values into that copy, adds it to the project and refreshes the panels, tree and save button
' before closing.
Imports BEST_LIB
Imports USB_LIB

Partial Public Class cloneKBD
    Dim meKBD As kbd.tKBD
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.cloneBUT.Text = Funzioni.GetMess(315)    'clona
        Me.CANC_BUT.Text = Funzioni.GetMess(316)    'annulla
        Me.MIC_CHECK.Text = Funzioni.GetMess(228)   'verifica microfono
        Me.KBD_NAME_LAB.Text = Funzioni.GetMess(154)   'nome postazione
        Me.Text = Funzioni.GetMess(98)   'Clona Postazione
        '
        Populate_Listview()
        AddHandler cloneBUT.Click, AddressOf clone
    End Sub

    Sub populate_listview()
        Dim k As kbd.tKBD
        Dim i As Integer
        kbdBOARD.Clear()
        For Each k In Funzioni.ProjMan.kbds
            Select Case k.type
                Case 0
                    i = 0
                Case 1
                    i = 1
                Case 2
                    i = 2
                ' Type codes 4 and 5 use image slots 3 and 4, so the image list has no slot for
                ' code 3.
                Case 4
                    i = 3
                Case 5
                    i = 4
            End Select
            ' The item key is the uniqueID as text, which the selection handler turns back into a
            ' number with CLng.
            Me.kbdBOARD.Items.Add(k.uniqueID.ToString, k.name, i)
        Next
        Me.kbdBOARD.MultiSelect = False
        Me.kbdBOARD.LargeImageList = icone
    End Sub

    Private Sub kbdBOARD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles kbdBOARD.SelectedIndexChanged
        With Me.kbdBOARD
            ' This event also fires when the selection is cleared, so the button is switched off
            ' again and no copy is built.
            Me.cloneBUT.Enabled = (.SelectedIndices.Count > 0)
        End With
        If cloneBUT.Enabled Then

            Dim sel As String = Me.kbdBOARD.SelectedItems(0).Name
            Dim selKBD As kbd.tKBD = Funzioni.ProjMan.get_kbd(CLng(sel))
            'se esiste l'ultimo selezionato qualcosa è stato selezionato!

            'genero il nuovo KBD
            meKBD = New kbd.tKBD(selKBD.type)
            meKBD.id = CStr(0)
            meKBD.bus = selKBD.bus
            meKBD.name = selKBD.name
            meKBD.checkMic = selKBD.checkMic
            meKBD.checkMusic = selKBD.checkMusic
            ' At this point both keyboards still point to the same key list.
            meKBD.keys = selKBD.keys
            meKBD.type = selKBD.type

            Me.KBD_NAME.Text = meKBD.name
            MIC_CHECK.Checked = meKBD.checkMIC
            CheckBoxMusic.Checked = meKBD.checkMusic
            KBD_BUS_0.Checked = (meKBD.bus = "0")
            update_free_kbd_list(meKBD.bus, meKBD.id)
        End If
    End Sub
    Sub update_free_kbd_list(ByVal bus As String, ByVal id As String)
        KBD_BUS_ID.Items.Clear()
        Dim ids As List(Of Integer) = Funzioni.ProjMan.get_valid_kbd_addresses(CInt(bus), CInt(id))
        For Each x As Integer In ids
            If x <> id Then
                Me.KBD_BUS_ID.Items.Add(x)
            End If
        Next
        If KBD_BUS_ID.Items.Count > 0 Then
            KBD_BUS_ID.SelectedIndex = 0
        End If
    End Sub

    Private Sub KBD_BUS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KBD_BUS_0.CheckedChanged
        Dim sk As String
        ' The bus digit is the last character of the radio button's name, for example "KBD_BUS_0"
        ' gives "0".
        sk = CType(sender, RadioButton).Name.ToCharArray.Last
        update_free_kbd_list(sk, "0")
    End Sub

    ''' <summary>
    ''' meKBD was made with New at selection time, so it already has its own uniqueID. Its key list
    ''' is still the selected keyboard's and is copied here, so the two keyboards don't share keys.
    ''' </summary>
    Private Sub clone(ByVal sender As Object, ByVal e As System.EventArgs)
        If KBD_BUS_ID.SelectedItem Is Nothing Then
            MsgBox(Funzioni.GetMess(117), MsgBoxStyle.Critical)
            Exit Sub
        End If
        meKBD.keys = New List(Of kbd.tKey)(meKBD.keys)
        meKBD.name = KBD_NAME.Text
        ' If the radio button is not checked, the bus copied from the source keyboard is kept.
        If KBD_BUS_0.Checked Then meKBD.bus = "0"
        meKBD.id = KBD_BUS_ID.SelectedItem.ToString
        meKBD.checkMIC = MIC_CHECK.Checked
        meKBD.checkMusic = CheckBoxMusic.Checked

        ' The keyboard is registered in the project before its panel is built and the tree is
        ' refreshed from the project.
        Funzioni.ProjMan.update_kbd_proj(meKBD)
        ObjManager.create_kbd_pan(meKBD, My.Settings.smallIcons)
        ObjManager.populate_tree()
        ObjManager.update_save_button()
        Me.Close()
    End Sub

    Private Sub CANC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        Me.Close()
    End Sub


End Class
