' Dialog that lets the user pick outputs of one MIU from the given list and returns them as an
' address plus a bit mask. Each MIU output whose out_mask bit is set (bits 0 to 3, outputs 1 to 4)
' becomes a list item. Outputs already used elsewhere are shown Indeterminate and cannot be
' toggled, while those matching the passed address and mask start Checked. ItemCheck keeps the
' checked items on one MIU address through miu_curr_addr, and OK writes miu_addr, miu_mask and
' each MIU's used_out_mask back into the list.
Imports BEST_LIB
Imports BEST_LIB.miu

Public Class MIU_OUT_SELCFG
    Public miu_addr As Byte
    Public miu_mask As Byte

    Private _mius As New List(Of tMIU)
    ''' <summary>
    ''' Address of the MIU currently selected; 0 means no choice yet, so the first check sets it.
    ''' </summary>
    Private miu_curr_addr As Integer

    Private Const bus_delimiter As String = "&"
    Private Const addr_delimiter As String = ":"

    Public Sub New(ByVal miu_addr As Integer, ByVal miu_mask As Integer, ByVal mius As List(Of tMIU))

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        _mius = mius

        For Each m In _mius
            For i = 0 To 3
                If (m.out_mask And (1 << i)) Then
                    CheckedListBox1.Items.Add(SetListBoxName(m.name, i + 1))
                    CheckedListBox1.SetItemCheckState(CheckedListBox1.Items.Count - 1, CheckState.Unchecked)
                    If (m.used_out_mask And (1 << i)) Then
                        ' The address is field 2 plus 16 times field 1 of the colon-separated bus:
                        ' "0:2:5" gives 5 + 32 = 37.
                        Dim mialocaddr As Integer = CInt(m.bus.Split(":")(2)) + (16 * CInt(m.bus.Split(":")(1)))
                        If ((miu_addr = mialocaddr) And (miu_mask And (1 << i))) Then
                            CheckedListBox1.SetItemCheckState(CheckedListBox1.Items.Count - 1, CheckState.Checked)
                        Else
                            CheckedListBox1.SetItemCheckState(CheckedListBox1.Items.Count - 1, CheckState.Indeterminate)
                        End If
                    End If
                End If
            Next

        Next


    End Sub

    Private Function SetListBoxName(ByVal listBoxName As String, ByVal index As Integer) As String
        Return listBoxName + vbTab + "OUT=" + index.ToString
    End Function

    ''' <summary>
    ''' Rebuilds bus&amp;name&amp;OUT-&gt;n from an item's text: item "M1", tab, "OUT=3" on bus
    ''' "0:1:2" gives "0:1:2&amp;M1&amp;OUT-&gt;3". The first MIU with a matching name wins, and no
    ''' match returns "".
    ''' </summary>
    Private Function ConvertListBoxName(ByVal listBoxName As String) As String
        For Each m In _mius
            Dim mont As String = m.name

            If mont = listBoxName.Split(vbTab).First Then
                Return m.bus + bus_delimiter + m.name + bus_delimiter + "OUT" + "->" + listBoxName.Split("=")(1)
            End If
        Next
        Return ""
    End Function

    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        ' Forcing NewValue back keeps outputs used elsewhere from being toggled.
        If e.CurrentValue = CheckState.Indeterminate Then
            e.NewValue = CheckState.Indeterminate
        End If

        'Aggiunta input usato
        If e.CurrentValue = CheckState.Unchecked And e.NewValue = CheckState.Checked Then
            Dim elem_bus As String = ConvertListBoxName(CheckedListBox1.Items.Item(e.Index).ToString).Split(bus_delimiter).First
            Dim miu_new_addr As Integer = CInt(elem_bus.Split(addr_delimiter)(2)) + (16 * CInt(elem_bus.Split(addr_delimiter)(1)))
            ' A check is accepted only when no MIU is selected yet or it belongs to the same
            ' address; otherwise a warning is shown and the check reverted.
            If (miu_curr_addr = 0) Or (miu_curr_addr = miu_new_addr) Then
                miu_curr_addr = miu_new_addr
            Else
                MessageBox.Show(Funzioni.GetMess(460), "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.NewValue = CheckState.Unchecked
            End If
        End If

        'Rimozione input usato
        If e.CurrentValue = CheckState.Checked Then
            Dim rem_addr As Boolean = True
            For i = 0 To CheckedListBox1.Items.Count - 1
                Dim elem_bus As String = ConvertListBoxName(CheckedListBox1.Items.Item(i).ToString).Split(bus_delimiter).First
                Dim miu_new_addr As Integer = CInt(elem_bus.Split(addr_delimiter)(2)) + (16 * CInt(elem_bus.Split(addr_delimiter)(1)))
                ' The item being unchecked is excluded; if no other checked item shares the
                ' address, the selection is cleared so another MIU can be chosen.
                If (miu_curr_addr = miu_new_addr) And i <> e.Index And CheckedListBox1.GetItemCheckState(i) = CheckState.Checked Then
                    rem_addr = False
                    Exit For
                End If
            Next
            If rem_addr Then
                miu_curr_addr = 0
            End If
        End If

    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        miu_addr = 0
        miu_mask = 0

        For j = 0 To CheckedListBox1.Items.Count - 1
            Dim elem_bus As String = ConvertListBoxName(CheckedListBox1.Items.Item(j).ToString)
            Dim curr_bus As String = elem_bus.Split(bus_delimiter).First
            ' The text after ">" is the output number n, mapped to bit n-1: OUT 3 gives 1 << 2 =
            ' 4.
            Dim index_bus As String = elem_bus.Split(">")(1)

            For i = 0 To _mius.Count - 1
                ' Every MIU whose bus string equals the item's bus is updated.
                If (String.Compare(_mius.Item(i).bus, curr_bus) = 0) Then

                    Dim buffer_out As tMIU = _mius.Item(i)

                    If CheckedListBox1.GetItemCheckState(j) = CheckState.Checked Then

                        miu_addr = CByte(CInt(_mius.Item(i).bus.Split(":")(2)) + (16 * CInt(_mius.Item(i).bus.Split(":")(1))))
                        miu_mask = miu_mask Or 1 << (CDbl(index_bus) - 1)
                        ' The whole mask accumulated so far is ORed into used_out_mask, not only
                        ' this item's bit.
                        buffer_out.used_out_mask = buffer_out.used_out_mask Or miu_mask

                    ElseIf CheckedListBox1.GetItemCheckState(j) = CheckState.Indeterminate Then

                        buffer_out.used_out_mask = buffer_out.used_out_mask Or 1 << (CDbl(index_bus) - 1)

                    ElseIf CheckedListBox1.GetItemCheckState(j) = CheckState.Unchecked Then

                        buffer_out.used_out_mask = buffer_out.used_out_mask And Not (1 << (CDbl(index_bus) - 1))

                    End If

                    ' The modified copy is stored back into the list so the change is kept.
                    _mius(i) = buffer_out

                End If

            Next
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

End Class
