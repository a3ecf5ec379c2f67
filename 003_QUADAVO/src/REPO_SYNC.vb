Imports System.IO
Imports BEST_LIB

''' <summary>
''' Copies the files queued by the repository editors into Funzioni.repoSLUInfo, named by their
''' id: NNN.slu for the SLU repository, NNN.zac for the ZAC one, replacing a file left under that
''' id (an id freed by Cancel is given again). The queue is only read, because the editors still use
''' it after a sync (Cancel, preview).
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

        Dim toCopy As New List(Of Strutture.WaveRepoInfo)(pathQueue)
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
