' Edits a project's descriptive data (name, author, date, password and client details) in a dialog
' and writes it back into the held info.tINFO record. The constructor loads the record into the
' controls, and the OK path runs through saveSTATE, which validates, copies the fields back and
' sets DialogResult. The caller then reads the edited record through getINFO. The proibiti list
' must be filled before the project name is assigned, so the name filter also applies to the
' loaded name.
Imports BEST_LIB
Public Class INFO_CONFIG
    Private meProj As info.tINFO
    ''' <summary>
    ''' Passed to Funzioni.ValidatePWD with the password text when saving.
    ''' </summary>
    Const NDIGITS As Integer = 5

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
        ' An empty name stops the save and leaves the dialog open with focus on the name box.
        If PROJNAME.Text = "" Then
            MsgBox(Funzioni.GetMess(155), MsgBoxStyle.Critical)
            PROJNAME.Focus()
        Else
            saveSTATE()
        End If
    End Sub

    Private Sub saveSTATE()
        If Not Funzioni.ValidatePWD(PROJPWD.Text, NDIGITS) Then
            MsgBox(Funzioni.GetMess(345), MsgBoxStyle.Information)
            PROJPWD.Focus()
        Else
            meProj.clientinfo = CLIENTDATA.Text
            ' Empty sub-fields become a single space before joining, and the space is also written
            ' back to the text box. The joined string then always has eight fields and seven
            ' pipes, so all-empty input gives " | | | | | | | ".
            If TextBoxSystem.Text = "" Then
                TextBoxSystem.Text = " "
            End If
            If TextBoxUser.Text = "" Then
                TextBoxUser.Text = " "
            End If
            If TextBoxFirmware.Text = "" Then
                TextBoxFirmware.Text = " "
            End If
            If TextBoxSoftware.Text = "" Then
                TextBoxSoftware.Text = " "
            End If
            If TextBoxSLT.Text = "" Then
                TextBoxSLT.Text = " "
            End If
            If TextBoxUPS.Text = "" Then
                TextBoxUPS.Text = " "
            End If
            If TextBoxAmplifier.Text = "" Then
                TextBoxAmplifier.Text = " "
            End If
            If TextBoxNote.Text = "" Then
                TextBoxNote.Text = " "
            End If
            meProj.clientinfo = TextBoxSystem.Text + "|" + TextBoxUser.Text + "|" + TextBoxFirmware.Text + "|" + TextBoxSoftware.Text + "|" + TextBoxSLT.Text + "|" + TextBoxUPS.Text + "|" + TextBoxAmplifier.Text + "|" + TextBoxNote.Text
            meProj.clientSystem = TextBoxSystem.Text
            meProj.clientUser = TextBoxUser.Text
            meProj.clientFirmware = TextBoxFirmware.Text
            meProj.clientSoftware = TextBoxSoftware.Text
            meProj.clientSLT = TextBoxSLT.Text
            meProj.clientUPS = TextBoxUPS.Text
            meProj.clientAmplifier = TextBoxAmplifier.Text
            meProj.clientNote = TextBoxNote.Text
            meProj.projauth = PROJAUTH.Text
            meProj.projname = PROJNAME.Text
            meProj.pwd = Funzioni.encPWD(PROJPWD.Text)
            meProj.projdate = PROJ_DATE.Value
            ' When the name box is disabled, the dialog closes with OK without the folder check or
            ' the "-" placeholders below.
            If PROJNAME.Enabled = False Then
                'progetto già esistente non lo salvo nella cartella Project
                DialogResult = Windows.Forms.DialogResult.OK
                Exit Sub
            End If
            ' Builds MyDocuments\EV1000\Projects\<name>. PROJNAME_TextChanged has already replaced
            ' "\", "/" and ":" in the name, so the name stays one folder level.
            Dim pathTEST As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\EV1000", "Projects", meProj.projname)
            If IO.Directory.Exists(pathTEST) Then
                ' DefaultButton2 makes No the default answer. Answering No exits without setting
                ' DialogResult, so the dialog stays open.
                Dim Mess = MsgBox(Funzioni.GetMess(455), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2)
                If Mess = MsgBoxResult.Yes Then
                    If meProj.clientinfo = "" Then
                        meProj.clientinfo = "-"
                    End If
                    If meProj.projauth = "" Then
                        meProj.projauth = "-"
                    End If
                    If meProj.projname = "" Then
                        meProj.projname = "New Project"
                    End If
                    If meProj.pwd = "" Then
                        meProj.pwd = "-"
                    End If
                    ' Yes, rather than OK, lets the caller tell that the project folder already
                    ' exists.
                    DialogResult = Windows.Forms.DialogResult.Yes
                Else
                    Exit Sub
                End If
            Else
                If meProj.clientinfo = "" Then
                    meProj.clientinfo = "-"
                End If
                If meProj.projauth = "" Then
                    meProj.projauth = "-"
                End If
                If meProj.projname = "" Then
                    meProj.projname = "New Project"
                End If
                If meProj.pwd = "" Then
                    meProj.pwd = "-"
                End If
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    ''' <summary>
    ''' Meant to be read after the dialog closes. It holds the edits only if saveSTATE reached the
    ''' assignments.
    ''' </summary>
    Public Function getINFO() As info.tINFO
        Return meProj
    End Function

    ''' <summary>
    ''' bEnable controls the name, author and date controls. bReadOnly only disables and masks the
    ''' password and client data, and a False value re-enables nothing.
    ''' </summary>
    Public Sub EnableFields(ByVal bEnable As Boolean, ByVal bReadOnly As Boolean)
        PROJNAME.Enabled = bEnable
        If bReadOnly Then
            PROJPWD.Enabled = False
            PROJPWD.UseSystemPasswordChar = True
            CLIENTDATA.Enabled = False
        End If
        PROJAUTH.Enabled = bEnable
        PROJ_DATE.Enabled = bEnable
    End Sub

    Public Sub New(ByVal myINFO As info.tINFO, ByVal isNew As Boolean, ByVal bReadOnly As Boolean)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        'STD
        INFO_PROJECT.Text = Funzioni.GetMess(4)
        PROJNAME_LAB.text = Funzioni.GetMess(5)
        PROJAUTH_LAB.Text = Funzioni.GetMess(6)
        PROJDATE_LAB.Text = Funzioni.GetMess(7)
        INFOCLIENT.Text = Funzioni.GetMess(9)
        CLIENTDATA_LAB.Text = Funzioni.GetMess(10)
        CANC_BUT.Text = Funzioni.GetMess(25)
        LabelSystem.Text = Funzioni.GetMess(456)
        LabelUser.Text = Funzioni.GetMess(457)
        LabelAmplifier.Text = Funzioni.GetMess(458)

        Me.Text = Funzioni.GetMess(4)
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
        meProj = myINFO
        CLIENTDATA.Text = meProj.clientinfo
        TextBoxSystem.Text = meProj.clientSystem
        TextBoxUser.Text = meProj.clientUser
        TextBoxFirmware.Text = meProj.clientFirmware
        TextBoxSoftware.Text = meProj.clientSoftware
        TextBoxSLT.Text = meProj.clientSLT
        TextBoxUPS.Text = meProj.clientUPS
        TextBoxAmplifier.Text = meProj.clientAmplifier
        TextBoxNote.Text = meProj.clientNote
        PROJAUTH.Text = meProj.projauth
        ' A DateTimePicker rejects values outside its MinDate..MaxDate range, so an unset or
        ' out-of-range stored date falls back to today.
        Try
            PROJ_DATE.Value = meProj.projdate
        Catch ex As Exception
            PROJ_DATE.Value = Today.Date
        End Try
        EnableFields(isNew, bReadOnly)
        ' The name is set after proibiti is filled, so TextChanged cleans a loaded name as well.
        ' The password is decoded from its stored form for display.
        PROJNAME.Text = meProj.projname
        PROJPWD.Text = Funzioni.decPWD(meProj.pwd)
    End Sub

    Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
        ' Abort, not Cancel, is the result the caller sees for this button.
        DialogResult = Windows.Forms.DialogResult.Abort
    End Sub
    'nomi proibiti ; lo aggiungo all'array
    Dim proibiti As New List(Of Char)
    ''' <summary>
    ''' Each of the 16 characters in proibiti becomes "_", so "A/B?" becomes "A_B_". Writing the
    ''' Text back raises this handler again, but the second pass finds no change and stops.
    ''' </summary>
    Private Sub PROJNAME_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PROJNAME.TextChanged
        Dim CHAR0 As String = PROJNAME.Text
        For Each [CHAR] As Char In proibiti
            CHAR0 = CHAR0.Replace([CHAR], "_")
        Next
        If CHAR0 <> PROJNAME.Text Then
            PROJNAME.Text = CHAR0
            ' Assigning Text resets the caret, so it is moved back to the end for continued
            ' typing.
            PROJNAME.SelectionStart = CHAR0.Length
        End If
    End Sub

    Private Sub CLIENTDATA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CLIENTDATA.GotFocus
        ' Clearing AcceptButton stops Enter from pressing OK while the client data box has focus.
        ' LostFocus restores it.
        AcceptButton = Nothing
    End Sub

    Private Sub CLIENTDATA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CLIENTDATA.LostFocus
        AcceptButton = OK_BUT
    End Sub

    Private Sub PROJPWD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PROJPWD.TextChanged
        ' An emptied password box stops masking, so a newly typed password shows in plain text.
        If PROJPWD.Text = "" Then PROJPWD.UseSystemPasswordChar = False
    End Sub
End Class
