' Dialog for viewing and editing a project's information: name, author, date, client notes and
' password. The constructor localizes labels, loads a tINFO into the fields and sets which fields
' are editable. OK validates the password, writes the fields back into meProj and, for a new
' project, rejects names whose folder already exists before closing with OK. The caller then reads
' the result through getINFO.
Imports BEST_LIB.Funzioni
Imports BEST_LIB.info
Imports System.IO

Public Class INFO_CONFIG
    Private meProj As tINFO
    ''' <summary>
    ''' Characters that PROJNAME_TextChanged swaps for underscores as the name is typed; filled in
    ''' the constructor.
    ''' </summary>
    Private proibiti As New List(Of Char)
    Private Const NDIGITS = 5

    Private Sub OK_BUT_Click(sender As Object, e As EventArgs) Handles OK_BUT.Click
        If PROJNAME.Text = "" Then
            MsgBox(GetMess(155), MsgBoxStyle.Critical)
            PROJNAME.Focus()
        Else
            saveSTATE()
        End If
    End Sub

    Private Sub saveSTATE()
        ' On failure nothing is written to meProj and the dialog stays open.
        If Not ValidatePWD(PROJPWD.Text, NDIGITS) Then
            MsgBox(GetMess(345), MsgBoxStyle.Information)
            PROJPWD.Focus()
            Exit Sub
        End If
        With meProj
            .clientinfo = CLIENTDATA.Text
            .projauth = PROJAUTH.Text
            .projname = PROJNAME.Text
            ' Stored encoded; the constructor reverses this with decPWD.
            .pwd = encPWD(PROJPWD.Text)
            .projdate = PROJ_DATE.Value()

            ' A disabled name field means an existing project is being edited, so the folder check
            ' and defaults are skipped.
            If Not PROJNAME.Enabled Then 'behavior for settings
                DialogResult = Windows.Forms.DialogResult.OK
                Exit Sub
            End If
            Dim rootdir As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\EV1000"
            Dim PRJDIR As String = Path.Combine(rootdir, "Projects", .projname)

            ' The fields are already written to meProj when this rejects the name, but the dialog
            ' stays open.
            If System.IO.Directory.Exists(PRJDIR) Then
                MsgBox(GetMess(157), MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The name cannot be empty here because OK_BUT_Click already refused that case.
            If .clientinfo = "" Then .clientinfo = "-"
            If .projauth = "" Then .projauth = "-"
            If .projname = "" Then .projname = "New Project"
            If .pwd = "" Then .pwd = "-"

            DialogResult = Windows.Forms.DialogResult.OK

        End With
    End Sub

    Function getINFO() As tINFO
        Return meProj
    End Function

    Sub EnableFields(ByVal bEnable As Boolean, ByVal bReadOnly As Boolean)
        PROJNAME.Enabled = bEnable

        ' Read-only disables and masks the password and disables the notes; passing False never
        ' re-enables them.
        If (bReadOnly) Then
            With PROJPWD
                .Enabled = False
                .UseSystemPasswordChar = True
            End With
            With CLIENTDATA
                .Enabled = False
            End With
        End If

        PROJAUTH.Enabled = bEnable
        PROJ_DATE.Enabled = bEnable

    End Sub

    Public Sub New(ByVal myINFO As tINFO, ByVal isNew As Boolean, ByVal bReadOnly As Boolean)

        MyBase.New()
        InitializeComponent()

        INFO_PROJECT.Text = GetMess(4) 'Generali
        PROJNAME_LAB.Text = GetMess(5) ' "Name:"
        PROJAUTH_LAB.Text = GetMess(6) '  "Auth:"
        PROJDATE_LAB.Text = GetMess(7) '"Date:"
        INFOCLIENT.Text = GetMess(9) '"Info Client:"
        CLIENTDATA_LAB.Text = GetMess(10) '"Note:"
        CANC_BUT.Text = GetMess(25) 'Abort
        Me.Text = GetMess(4) 'Info Generali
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
        proibiti.Add(Chr(34))


        'Copio le informazioni del progetto
        meProj = myINFO
        CLIENTDATA.Text = meProj.clientinfo
        PROJAUTH.Text = meProj.projauth

        ' Falls back to today if the stored date cannot be assigned to the picker.
        Try
            PROJ_DATE.Value = meProj.projdate
        Catch ex As Exception
            PROJ_DATE.Value = Today.Date
        End Try

        EnableFields(isNew, bReadOnly)
        ' Assigning the name fires PROJNAME_TextChanged, so forbidden characters in a stored name
        ' show as underscores.
        PROJNAME.Text = meProj.projname
        PROJPWD.Text = decPWD(meProj.pwd)

    End Sub

    Private Sub CANC_BUT_Click(sender As Object, e As EventArgs) Handles CANC_BUT.Click
        ' Abort rather than Cancel, so callers checking for OK treat it as not saved.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub PROJNAME_TextChanged(sender As Object, e As EventArgs) Handles PROJNAME.TextChanged
        Dim tmp As String = PROJNAME.Text

        For Each itm In proibiti
            tmp = tmp.Replace(itm, "_")
        Next

        ' E.g. "a/b" becomes "a_b"; reassigning re-fires this handler, which then finds nothing to
        ' replace and stops. Length is unchanged, so the caret position stays valid.
        If tmp <> PROJNAME.Text Then
            Dim pos As Integer = PROJNAME.SelectionStart
            PROJNAME.Text = tmp
            PROJNAME.SelectionStart = pos
        End If

    End Sub

    Private Sub CLIENTDATA_GotFocus(sender As Object, e As EventArgs) Handles CLIENTDATA.GotFocus
        ' Keeps Enter in the notes box from pressing OK; restored on leaving.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub CLIENTDATA_LostFocus(sender As Object, e As EventArgs) Handles CLIENTDATA.LostFocus
        Me.AcceptButton = OK_BUT
    End Sub

    Private Sub PROJPWD_TextChanged(sender As Object, e As EventArgs) Handles PROJPWD.TextChanged
        ' Unmasks a cleared password so a new one is visible while typed.
        If PROJPWD.Text = "" Then PROJPWD.UseSystemPasswordChar = False
    End Sub
End Class
