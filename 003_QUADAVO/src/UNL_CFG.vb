' Edits three software-key switches that ProjMan stores through get_swkey_status and
' set_swkey_status. The constructor loads the checkboxes and OK saves them. Turning the ZAC_MSG
' switch off is saved only while no ZAC bus item uses a second message. Any box the user checks
' after loading sets alertFlag, which makes OK show an extra notice.
Imports BEST_LIB

Public Class UNL_CFG

    Dim alertFlag As Boolean = False

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        EN_MSG_ZAC.Checked = ProjMan.get_swkey_status("ZAC_MSG")
        EN_REC_MSG.Checked = ProjMan.get_swkey_status("REC_KBD")
        EN_VIRTUAL_KBD.Checked = ProjMan.get_swkey_status("VIRTUAL_KBD")
        ' Setting Checked above can fire check_change, so the flag is cleared here so that only
        ' the user's changes count.
        alertFlag = False

        If myLev < 2 Then   'renames option 
            EN_MSG_ZAC.Text = "KS2M-SA"
            EN_VIRTUAL_KBD.Text = "KSCV-SA"
            EN_REC_MSG.Text = "KSMC-SA"
        End If

    End Sub

    Private Sub OK_Button_Click() Handles OK_BUT.Click

        ProjMan.set_swkey_status("REC_KBD", EN_REC_MSG.Checked)
        ProjMan.set_swkey_status("VIRTUAL_KBD", EN_VIRTUAL_KBD.Checked)

        '/* setting 2nd message autorized only if allowed by num int*/
        Dim msg_autorized As Boolean = True
        If EN_MSG_ZAC.Checked = False Then
            ' Only switching off needs this check, so a checked box is always saved.
            msg_autorized = check_zac_2nd()
        End If
        If msg_autorized Then
            ProjMan.set_swkey_status("ZAC_MSG", EN_MSG_ZAC.Checked)
        Else
            MsgBox(GetMess(171), vbCritical)
        End If

        If alertFlag Then
            MsgBox(GetMess(290), MsgBoxStyle.Information)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub check_change(ByVal sender As Object, ByVal e As System.EventArgs) Handles EN_MSG_ZAC.CheckedChanged, EN_VIRTUAL_KBD.CheckedChanged, EN_REC_MSG.CheckedChanged
        If CType(sender, CheckBox).Checked Then
            alertFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Returns False at the first bus item with use_2nd_msg set, and True when none has it set or
    ''' the list is empty.
    ''' </summary>
    Public Function check_zac_2nd() As Boolean
        For Each ITEM As Strutture.BusItem In ProjMan.all_busitem_zacs
            If ITEM.use_2nd_msg Then
                Return False
            End If
        Next
        Return True
    End Function

End Class
