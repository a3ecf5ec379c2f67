' A dialog that lists the keys of a repository, preselects a requested key and returns the user's
' choice through getWAV after they close it with OK. Each selection change looks up that key in
' the repository's FileTABLE2 and parses the value into selaudioLen. The edit button opens the
' matching repository editor, hands its result to ProjMan and rebuilds the list from meRepo.
Imports BEST_LIB

Public Class WAV_CONFIG

    Dim meRepo As New sd.tREPO

    Public selaudioLen As Integer

    Public Sub New(ByVal cfgRepo As BEST_LIB.sd.tREPO, Optional ByVal selected_wav As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        set_label()

        meRepo = cfgRepo

        ' With no keys, a warning is shown and the constructor returns before populate_list, so
        ' the list stays empty. The message differs for custom repositories.
        If meRepo.list_of_mnemokeys().Count = 0 Then
            If cfgRepo.type = BEST_H.RepoType.CUSTOM_REPO Then
                MsgBox(GetMess(283), MsgBoxStyle.Exclamation)

                Exit Sub
            Else
                MsgBox(GetMess(146), MsgBoxStyle.Exclamation)

                Exit Sub
            End If

        End If

        populate_list(selected_wav)
    End Sub

    Public Sub set_label()
        CANC_BUT.Text = GetMess(25)
        EDIT_REPO.Text = GetMess(186)
        FILE_SEL_LAB.Text = GetMess(47)

    End Sub

    Public Sub populate_list(Optional ByVal selected_wav As String = "")
        WAV_LIST.Items.Clear()
        ' zeroMnemoCode only flags a match: it stays -1 unless selected_wav equals a key exactly,
        ' and then nothing is selected.
        Dim zeroMnemoCode As Integer = -1
        Dim zeroMnemoCODEstring As String = ""

        For Each item As String In meRepo.list_of_mnemokeys()
            WAV_LIST.Items.Add(item)

            If item = selected_wav Then
                zeroMnemoCode = 100
                zeroMnemoCODEstring = item
            End If
        Next

        If zeroMnemoCode >= 0 Then
            ' FindString selects the first item that starts with the key, ignoring case.
            WAV_LIST.SelectedIndex = WAV_LIST.FindString(zeroMnemoCODEstring)
        End If

    End Sub

    Public Function getWAV() As String
        ' SelectedItem is Nothing when no item is selected, so this call needs a selection first.
        Return WAV_LIST.SelectedItem.ToString
    End Function

    Private Sub CANC_BUT_Click(sender As System.Object, e As System.EventArgs) Handles CANC_BUT.Click
        DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub WAV_LIST_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles WAV_LIST.SelectedIndexChanged
        OK_BUT.Enabled = WAV_LIST.SelectedIndex >= 0

        selaudioLen = 0
        If WAV_LIST.SelectedIndex >= 0 Then
            Dim size_ As Object
            size_ = meRepo.FileTABLE2.Item(WAV_LIST.Items.Item(WAV_LIST.SelectedIndex))
            ' Integer.Parse throws if the stored value is not an integer.
            selaudioLen = Integer.Parse(CStr(size_))
        End If

        ' A zero value, or having no selection, becomes 1, so selaudioLen is never 0 after this
        ' handler runs.
        If selaudioLen = 0 Then selaudioLen = 1
    End Sub

    Private Sub EDIT_REPO_Click(sender As Object, e As System.EventArgs) Handles EDIT_REPO.Click
        If meRepo.type = BEST_H.RepoType.CUSTOM_REPO Then
            show_wave_repo(BEST_H.RepoType.CUSTOM_REPO)
        End If

        If meRepo.type = BEST_H.RepoType.CUSTOM_REPO_ZAC Then
            show_wave_repo(BEST_H.RepoType.CUSTOM_REPO_ZAC)
        End If

        populate_list("")
    End Sub

    Public Sub show_wave_repo(ByVal repo_type As BEST_H.RepoType)
        Dim outREPO As sd.tREPO

        outREPO = ProjMan.get_repo(repo_type)

        '-> passo il repo dall'esterno !!!

        Dim fEDITSLU As Object

        If repo_type = BEST_H.RepoType.CUSTOM_REPO Then

            fEDITSLU = New SLU_REPO_CONFIG(outREPO)

        Else    'siamo a CUSTOM_REPO_ZAC

            fEDITSLU = New ZAC_REPO_CONFIG(outREPO)

        End If

        fEDITSLU.ShowDialog()

        ' On OK, the save button is flagged only if the returned repository differs. The
        ' repository is then stored, and the files in the temp directory are deleted.
        If fEDITSLU.DialogResult = Windows.Forms.DialogResult.OK Then

            If Not Equals(outREPO, fEDITSLU.returnREPO) Then
                ObjManager.update_save_button()
            End If

            outREPO = fEDITSLU.returnREPO

            ProjMan.update_repo(outREPO, outREPO.type)

            For Each foundFile As IO.FileInfo In Funzioni.tmpDIR.GetFiles()
                foundFile.Delete()
            Next

            fEDITSLU.Dispose()

        ElseIf fEDITSLU.DialogResult = Windows.Forms.DialogResult.Retry Then
            outREPO = fEDITSLU.returnREPO

            ProjMan.update_repo(outREPO, repo_type)

            ProjMan.save_project(Funzioni.projectFILE.FullName)

            fEDITSLU.Dispose()
        Else
            fEDITSLU.Dispose()
        End If

        If fEDITSLU.DialogResult = Windows.Forms.DialogResult.Retry Then
            show_wave_repo(repo_type)
        End If
    End Sub

End Class
