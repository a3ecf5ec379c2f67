Imports BEST_LIB.BEST_H

Partial Public Class cloneKBD
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().
        cloneBUT.Text = BEST_LIB.Funzioni.GetMess(315)
        CANC_BUT.Text = BEST_LIB.Funzioni.GetMess(316)
        MIC_CHECK.Text = BEST_LIB.Funzioni.GetMess(228)
        KBD_NAME_LAB.Text = BEST_LIB.Funzioni.GetMess(154)
        Me.Text = BEST_LIB.Funzioni.GetMess(98)
        populate_listview()
        AddHandler kbdBOARD.SelectedIndexChanged, AddressOf kbdBOARD_SelectedIndexChanged
        AddHandler cloneBUT.Click, AddressOf clone
    End Sub

    Sub populate_listview()
        kbdBOARD.Clear()
        Dim localKBD As BEST_LIB.kbd.tKBD
        Dim kbdimageindex As Integer

        'POPOLO LISTVIEW KBD
        For Each localKBD In BEST_LIB.Funzioni.ProjMan.kbds

            ' A type matching no case keeps the previous item's image index, or 0 for the first
            ' item.
            Select Case localKBD.type
                Case KbdType.KBD6
                    kbdimageindex = 1
                Case KbdType.KBD_4
                    kbdimageindex = 2
                Case KbdType.KBD_A
                    kbdimageindex = 0
                Case KbdType.KBVVF
                    kbdimageindex = 3
                Case KbdType.KBVVFP
                    kbdimageindex = 4
            End Select
            kbdBOARD.Items.Add(localKBD.uniqueID.ToString, localKBD.name, kbdimageindex)

        Next
        kbdBOARD.MultiSelect = False
        kbdBOARD.LargeImageList = icone

    End Sub
   
    Public Sub update_free_kbd_list(ByVal bus As String, ByVal id As String) 'chiamato quando viene acceso un radio button per scegliere il bus
        KBD_BUS_ID.Items.Clear()
        Dim aviable_addresses As List(Of Integer)
        aviable_addresses = BEST_LIB.Funzioni.ProjMan.get_valid_kbd_addresses(bus, id)
        For Each add_kbd As Integer In aviable_addresses
            ' The address equal to id is left out, so id "0" drops address 0.
            If add_kbd <> id Then
                KBD_BUS_ID.Items.Add(add_kbd)
            End If
        Next
        ' The first address is selected only when at least one free address was added, because
        ' index 0 does not exist in an empty list.
        If KBD_BUS_ID.Items.Count > 0 Then
            KBD_BUS_ID.SelectedIndex = 0
        End If
    End Sub
    Private Sub KBD_BUS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KBD_BUS_0.CheckedChanged
        Dim bus As String
        ' The bus number is the last character of the radio button's name, so "KBD_BUS_0" gives
        ' "0"; renaming the control changes the bus.
        bus = CStr(CType(sender, RadioButton).Name.ToCharArray().Last())
        update_free_kbd_list(bus, "0")
    End Sub
    Private Sub CANC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        Me.Close()
    End Sub
End Class
