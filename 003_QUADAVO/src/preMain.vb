' Startup form that loads a localized message file, then lets the user create, open or import a
' project and passes the chosen project file to ObjManager.start_best together with itself.
' start_best gets this form so it can call re_show later. When the program starts with a
' command-line argument, the form stays hidden, because canShow is applied on every activation,
' and opens that path directly. Import copies a chosen folder into the Documents projects folder
' under the name read from its Project.bpp, then opens the copy.
Imports System.IO
Imports BEST_LIB
Public Class preMain
    ''' <summary>
    ''' Copied into Visible on each Activated event. Load sets it false for command-line launches
    ''' and re_show sets it true again.
    ''' </summary>
    Private canShow As Boolean = True
    Private browFold As FolderBrowserDialog
    Private myTempInfoProj As FileInfo
    Public LType As Funzioni.LanguageType

    Private Sub preMain_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

        Me.Visible = canShow
        Me.Text = "QuadaVo 1.20.2"
    End Sub

    Private Sub preMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' ExitThread ends this thread's message loop, so closing the launcher ends the UI.
        Application.ExitThread()
        Funzioni.UsbManager = Nothing
    End Sub

    Private Sub preMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Italian is the default; Case Else keeps it for any language not listed below.
        Dim filercrd As String = Application.StartupPath + "\Messages.ita"

        Funzioni.ReadCurrentLanguage(LType)

        Select Case LType
            Case Funzioni.LanguageType.English_language
                filercrd = Application.StartupPath + "\Messages.eng"
            Case Funzioni.LanguageType.French_language
                filercrd = Application.StartupPath + "\Messages.fre"
            Case Funzioni.LanguageType.German_language
                filercrd = Application.StartupPath + "\Messages.ger"
            Case Else
        End Select

        ' If the message file cannot be read, the labels keep their designer text and any
        ' command-line argument is ignored.
        If Funzioni.ReadMessageFile(filercrd) Then
            Me.Label1.Text = Funzioni.GetMess(0)
            Me.NEW_LAB.Text = Funzioni.GetMess(1)
            ' Only the first argument is used as a project path; failures show message 204 and
            ' exit.
            If My.Application.CommandLineArgs.Count > 0 Then
                canShow = False
                Try
                    open_project(My.Application.CommandLineArgs.Item(0))
                Catch ex As Exception
                    MsgBox(Funzioni.GetMess(204), MsgBoxStyle.Critical)
                    Application.Exit()
                End Try
            End If
        End If
    End Sub

    Public Sub new_project() Handles NEWPROJ_BUT.Click
        Dim tmpInfo As New INFO_CONFIG(New BEST_LIB.info.tINFO, True, False)

        If tmpInfo.ShowDialog = Windows.Forms.DialogResult.OK Then
            Funzioni.ProjMan.setup_project(tmpInfo.getINFO)
            Funzioni.ProjMan.project_info = tmpInfo.getINFO
            myTempInfoProj = Funzioni.projectFILE
            ' Hidden before start_best gets this form as owner; re_show brings it back.
            Me.Visible = False
            ObjManager.start_best(Funzioni.projectFILE, Me)
        End If
    End Sub

    Public Sub open_project(Optional ByVal filename As String = "")
        If filename = "" Then
            Dim DialogOpen As New OpenFileDialog()
            DialogOpen.DefaultExt = ".bpp"
            DialogOpen.Filter = ("BluePrintProject|*.bpp")
            DialogOpen.CheckPathExists = True
            DialogOpen.InitialDirectory = IO.Path.Combine(BEST_H.DOC_PATH + "\EV1000\Projects")
            ' The directory is saved to settings before the dialog opens, even if the user then
            ' cancels.
            My.Settings.myDir = DialogOpen.InitialDirectory
            My.Settings.Save()
            If DialogOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
                myTempInfoProj = New FileInfo(DialogOpen.FileName)
                ObjManager.start_best(myTempInfoProj, Me)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            ' No existence check here; exceptions go to the caller, which is the Load handler or
            ' the OPEN_BUT handler.
            myTempInfoProj = New FileInfo(filename)
            ObjManager.start_best(myTempInfoProj, Me)
        End If

    End Sub

    Public Sub re_show()
        ' canShow must be reset first, or the next Activated event would hide the form again.
        canShow = True
        Me.Show()
        Me.Visible = True
        Me.Focus()
    End Sub

    Private Sub OPEN_BUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OPEN_BUT.Click
        Try
            open_project()
        Catch ex As Exception
            MessageBox.Show("Unable to open the project", "Compatibility Exception", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub GEN_SWKEY_BUT_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tmpform As New SWKEY_CFG
        tmpform.ShowDialog()
    End Sub

    Private Sub IMP_PROJ_BUT_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tmpInfo As DirectoryInfo
        Dim localDocFolder As String
        Dim projFolderName As String
        ' This local shadows the field of the same name, so importing leaves the field unchanged.
        Dim myTempInfoProj As DirectoryInfo

        browFold = New FolderBrowserDialog
        browFold.Description = Funzioni.GetMess(11)
        browFold.ShowNewFolderButton = False

        If browFold.ShowDialog = Windows.Forms.DialogResult.OK Then

            Try
                ' pre_init runs before open_raw_project reads the source folder's Project.bpp.
                Funzioni.ProjMan.pre_init()

                tmpInfo = New DirectoryInfo(browFold.SelectedPath)

                localDocFolder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\EV1000", "Projects")

                ' The name comes from BPAUDIOPROJ/Informations/Name; a missing element throws and
                ' lands in the Catch with message 238.
                projFolderName = Funzioni.ProjMan.open_raw_project(System.IO.Path.Combine(tmpInfo.FullName, "Project.bpp"))("BPAUDIOPROJ")("Informations")("Name").InnerText

                myTempInfoProj = New DirectoryInfo(IO.Path.Combine(localDocFolder, projFolderName))

                ' An existing project folder with that name is never overwritten; the import stops
                ' after message 157.
                If myTempInfoProj.Exists Then
                    MsgBox(Funzioni.GetMess(157), MsgBoxStyle.Critical)
                    Exit Sub
                End If
                myTempInfoProj.Create()

                Me.Cursor = Cursors.WaitCursor
                ' Copies the whole source folder into the new one, passing an empty list.
                Funzioni.copy_dir(tmpInfo, myTempInfoProj, New List(Of String))
                Me.Cursor = Cursors.Default

                open_project(System.IO.Path.Combine(myTempInfoProj.FullName, "Project.bpp"))

            Catch ex As Exception
                MsgBox(Funzioni.GetMess(238))
            End Try
        End If

    End Sub

End Class
