Imports BEST_LIB.logs
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Funzioni
Imports USB_LIB.USB_CTL

Public Class LOG_CFG

    Public Sub New()
        InitializeComponent()
        Me.Show()

        Dim math As Integer

        LOG_LST.Items.Clear()
        LOG_LST.View = View.Details
        CLOSE_BUT.Text = BEST_LIB.Funzioni.GetMess(316)
        EXP_BUT.Text = BEST_LIB.Funzioni.GetMess(323)
        If myLev = Level.Unlimited Then
            math = 51
        Else
            math = 60
        End If

        For i = 0 To math - 1

            Dim res As USB_RX_STATE = UsbManager.send_to_usb(38,
                                                             BitConverter.GetBytes(CUShort(i))) ' perch? 32 byte per log (32-32+2-2=0) (ENTRY_LEN-size(ushort)-size(ushort)=0)
            If res = USB_RX_STATE.USB_RX_COMPLETED Then


                Dim rsp(31) As Byte
                Buffer.BlockCopy(UsbManager.usb_rx_data, 2, rsp, 0, 32)

                Dim logREC(31) As Byte
                Buffer.BlockCopy(rsp, 0, logREC, 0, 32)
                Dim l_log As New tLog(logREC)
                add_log_nuovo(i, 0, l_log)

            Else
                MsgBox(BEST_LIB.Funzioni.GetMess(42), MsgBoxStyle.Critical)
                Return
            End If
        Next

    End Sub


    Public Sub add_log(page As Integer, index As Integer, _log As tLog)

        Dim item(4) As String
        Dim l_str As String() = _log.log_desc

        item(0) = 5 * page + index
        For i = 1 To 4
            item(i) = l_str(i - 1)
        Next

        Dim ItemList As New ListViewItem(item)
        LOG_LST.Items.Add(ItemList)


    End Sub

    Public Sub add_log_nuovo(page As Integer, index As Integer, _log As tLog)
        Dim item(5) As String
        Dim item_export(3) As String
        Dim l_str As String() = _log.log_desc_nuovo
        item(0) = page
        For i = 1 To 5
            item(i) = l_str(i - 1)

        Next

        Dim ItemList As New ListViewItem(item)
        LOG_LST.Items.Add(ItemList)

        item_export(0) = page
        item_export(1) = l_str(2)
        item_export(2) = l_str(0)

        Dim Itemlistexport As New ListViewItem(item_export)
        listExp.Items.Add(Itemlistexport)

    End Sub


    Private Sub CLOSE_BUT_Click(sender As Object, e As EventArgs) Handles CLOSE_BUT.Click
        Me.DialogResult = DialogResult.OK
        Me.Dispose()

    End Sub

    Private Sub EXP_BUT_Click(sender As Object, e As EventArgs) Handles EXP_BUT.Click

        Dim lista(listExp.Items.Count - 1) As String
        For i = 0 To listExp.Items.Count - 1

            Dim itm As ListViewItem = Me.listExp.Items.Item(i)

            lista(i) = vbNullChar
            For j = 0 To itm.SubItems.Count - 1
                lista(i) += itm.SubItems(j).Text & vbTab
            Next

        Next

        System.IO.File.WriteAllLines(System.IO.Path.Combine(projectDIR.FullName, "Logs.txt"), lista)


    End Sub

End Class
