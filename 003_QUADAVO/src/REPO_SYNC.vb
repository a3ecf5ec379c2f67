Imports System.IO
Imports BEST_LIB

''' <summary>
''' Copies the files queued by the repository editors into Funzioni.repoSLUInfo, named by their
''' id: NNN.slu for the SLU repository, NNN.zac for the ZAC one, replacing a file left under that
''' id (an id freed by Cancel is given again). The queue is only read, because the editors still use
''' it after a sync (Cancel, preview). Message files of ids no longer in the repository are deleted.
''' </summary>
Public Class REPO_SYNC

    Private repoTYPE As BEST_H.RepoType
    Private pathQueue As Queue(Of Strutture.WaveRepoInfo)

    Public Sub New(ByVal type As BEST_H.RepoType, ByVal queue As Queue(Of Strutture.WaveRepoInfo))
        InitializeComponent()
        Me.Text = Funzioni.GetMess(73)
        repoTYPE = type
        pathQueue = queue
    End Sub

    ''' <summary>
    ''' The window shows only while there is something to copy.
    ''' </summary>
    Public Sub sync()
        Dim ext As String = ".zac"
        If repoTYPE = BEST_H.RepoType.SLU_REPO Then ext = ".slu"

        ' The editors share the project's repository tables: an entry removed there (or dropped by
        ' Cancel) is not copied again, and its message file NNN.ext goes from the folder.
        Dim repo As sd.tREPO = ProjMan.get_repo(repoTYPE)
        Dim toCopy As New List(Of Strutture.WaveRepoInfo)(pathQueue.Where(Function(w) repo.seek_mnemokey_by_id(w.id) <> ""))
        For Each f As FileInfo In Funzioni.repoSLUInfo.GetFiles("*" & ext)
            If f.Name Like "###" & ext AndAlso repo.seek_mnemokey_by_id(f.Name.Substring(0, 3)) = "" Then f.Delete()
        Next
        If toCopy.Count = 0 Then Exit Sub

        SYNC_BAR.Maximum = toCopy.Count
        SYNC_BAR.Value = 0
        Me.Show()

        For Each w As Strutture.WaveRepoInfo In toCopy
            SYNC_LAB.Text = Path.GetFileName(w.path)
            Application.DoEvents()
            File.Copy(w.path, Path.Combine(Funzioni.repoSLUInfo.FullName, w.id & ext), True)
            SYNC_BAR.Value += 1
        Next

        Me.Hide()
    End Sub

End Class
