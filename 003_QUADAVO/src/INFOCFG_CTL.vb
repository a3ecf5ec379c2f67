' A project-information editor: the constructor localizes the labels, fills the fields from the
' supplied tINFO record, and sets which fields can be edited or are masked. OK checks the name and
' password, writes the field values back into that record with placeholder defaults, and raises
' result with OK. Cancel raises result with Abort and the record as currently held.
Imports BEST_LIB.info
Imports BEST_LIB.Funzioni

Public Class INFOCFG_CTL
    Public Event result As resultEventHandler

    ''' <summary>
    ''' The record being edited, shared by the constructor, saveSTATE, getINFO and both result
    ''' events.
    ''' </summary>
    Private meProj As tINFO
    ''' <summary>
    ''' Characters that PROJNAME_TextChanged replaces with underscores; filled in the constructor.
    ''' </summary>
    Private proibiti As New List(Of Char)

    Private Const NDIGITS As Integer = 5

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click

        If PROJNAME.Text = "" Then
            MsgBox(GetMess(155), MsgBoxStyle.Critical)
            PROJNAME.Focus()
        Else
            saveSTATE()
        End If

    End Sub




    Private Sub saveSTATE()

        ' A failed check exits before any field is written, so meProj is unchanged and no event is
        ' raised.
        If Not ValidatePWD(PROJPWD.Text, NDIGITS) Then
            MsgBox(GetMess(345), MsgBoxStyle.Information)
            PROJPWD.Focus()
            Exit Sub
        End If

        meProj.clientinfo = CLIENTDATA.Text
        meProj.projauth = PROJAUTH.Text
        meProj.projname = PROJNAME.Text
        meProj.pwd = encPWD(PROJPWD.Text)

        meProj.projdate = PROJ_DATE.Value

        ' Empty fields are stored as "-" placeholders; the password is tested after encoding.
        If (meProj.clientinfo = "") Then meProj.clientinfo = "-"
        If (meProj.projauth = "") Then meProj.projauth = "-"

        If (meProj.projname = "") Then meProj.projname = "New Project"
        If (meProj.pwd = "") Then meProj.pwd = "-"

        RaiseEvent result(Windows.Forms.DialogResult.OK, meProj)

    End Sub


    Public Function getINFO() As tINFO
        Return meProj
    End Function

    Public Sub New(ByVal myINFO As tINFO, ByVal isNew As Boolean, ByVal bReadOnly As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        INFO_PROJECT.Text = GetMess(4)

        PROJNAME_LAB.Text = GetMess(5)
        PROJAUTH_LAB.Text = GetMess(6)
        PROJDATE_LAB.Text = GetMess(7)

        INFOCLIENT.Text = GetMess(9)
        CLIENTDATA_LAB.Text = GetMess(10)

        CANC_BUT.Text = GetMess(25)

        proibiti.Clear()
        proibiti.Add("~")
        proibiti.Add("#")
        proibiti.Add("%")
        proibiti.Add("&")
        proibiti.Add("*")
        proibiti.Add("{")
        proibiti.Add("}")
        proibiti.Add("\")
        proibiti.Add(":")
        proibiti.Add("<")
        proibiti.Add(">")
        proibiti.Add("?")
        proibiti.Add("/")
        proibiti.Add("+")
        proibiti.Add("|")
        proibiti.Add("""")

        meProj = myINFO


        CLIENTDATA.Text = meProj.clientinfo
        PROJAUTH.Text = meProj.projauth

        Try
            ' Setting Value throws if the stored date is outside the picker's range, so today's
            ' date is used instead.
            PROJ_DATE.Value = meProj.projdate
        Catch ex As Exception
            PROJ_DATE.Value = Today.Date
        End Try

        PROJNAME.Enabled = isNew

        ' The password is shown in clear text unless bReadOnly is set.
        PROJPWD.PasswordChar = ""

        If (bReadOnly) Then
            PROJPWD.PasswordChar = "*"
        End If

        PROJNAME.Text = meProj.projname
        PROJPWD.Text = decPWD(meProj.pwd)

        PROJNAME.Text = meProj.projname
        PROJPWD.Text = decPWD(meProj.pwd)

    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        RaiseEvent result(Windows.Forms.DialogResult.Abort, meProj)
    End Sub


    Private Sub PROJNAME_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PROJNAME.TextChanged


        Dim strNome As String = PROJNAME.Text

        For Each ch1 As Char In proibiti
            strNome = strNome.Replace(ch1, "_")
        Next

        ' For example, "a:b" becomes "a_b". Setting Text raises TextChanged again, but that pass
        ' finds nothing to replace and stops; the caret is restored because assigning Text moves
        ' it.
        If strNome <> PROJNAME.Text Then
            Dim pos As Integer = PROJNAME.SelectionStart
            PROJNAME.Text = strNome
            PROJNAME.SelectionStart = pos
        End If


    End Sub

    Public Delegate Sub resultEventHandler(ByVal dr As DialogResult, ByVal info As tINFO)
End Class
