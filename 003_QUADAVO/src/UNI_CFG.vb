' Lets the user edit two passwords held on ProjMan. The constructor copies pwd_2 and pwd_3 into
' text boxes, and each change button prompts for a new value through get_pwd. Only OK writes the
' boxes back to ProjMan. Cancelling the prompt leaves a box untouched, while a rejected entry
' shows a message and refocuses that box.
Imports BEST_LIB

Public Class UNI_CFG


    Private Const NDIGITS As Integer = 4

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        PWD_2.Text = ProjMan.pwd_2
        PWD_3.Text = ProjMan.pwd_3


    End Sub

    ''' <summary>
    ''' Returns the entry as typed when it is empty (InputBox returns an empty string on Cancel) or
    ''' when it passes ValidatePWD with NDIGITS. Otherwise it returns the sentinel "-1", which both
    ''' change handlers treat as rejected.
    ''' </summary>
    Public Function get_pwd(ByVal DefaultString As String) As String

        Dim tmp As String = InputBox(GetMess(289), "", DefaultString)

        If tmp = "" Or ValidatePWD(tmp, NDIGITS) Then
            Return tmp
        End If

        Return "-1"
    End Function

    Private Sub CHANGE_PASSW2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHANGE_PASSW_2.Click


        Dim tmp As String = get_pwd(PWD_2.Text)
        If tmp = "" Then
            Exit Sub
        End If
        If Not tmp.Equals("-1") Then

            PWD_2.Text = tmp


        Else
            MsgBox(GetMess(347), MsgBoxStyle.Information)
            PWD_2.Focus()
        End If

    End Sub

    Private Sub CHANGE_PASSW3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHANGE_PASSW_3.Click

        Dim tmp As String = get_pwd(PWD_3.Text)
        If tmp = "" Then
            Exit Sub
        End If

        If Not tmp.Equals("-1") Then

            PWD_3.Text = tmp

        Else
            MsgBox(GetMess(347), MsgBoxStyle.Information)
            PWD_3.Focus()

        End If

    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click

        ProjMan.pwd_2 = PWD_2.Text
        ProjMan.pwd_3 = PWD_3.Text

        Me.Close()
        Dispose()

    End Sub
End Class
