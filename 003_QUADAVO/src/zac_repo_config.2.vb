' Implements a dialog that edits a repository of numbered audio messages (meZACREPO) and lists its
' keys in FILE_LIST. A new file is checked as a wave file. If the check fails, it is converted
' with ffmpeg and checked again. add_new_file then registers the key, reserves an id and puts the
' source path in pathQueue. OK passes that queue to REPO_SYNC and then writes msg_zac.conf from
' the repository. Cancel applies each queued id back to the repository.
Imports BEST_LIB
Imports System.IO
Imports System.Xml

Public Class ZAC_REPO_CONFIG
    Dim meZACREPO As sd.tREPO = Nothing
    ''' <summary>
    ''' A single player is shared by every playback, so starting, confirming or cancelling first
    ''' stops whatever is already playing.
    ''' </summary>
    Dim PlaySound As New System.Media.SoundPlayer

    ''' <summary>
    ''' Holds the files added in this dialog as pairs of padded id and source path. The pairs wait
    ''' here until OK syncs them, and OPEN_BUT and CANC_BUT also read them.
    ''' </summary>
    Dim pathQueue As New Queue(Of BEST_LIB.Strutture.WaveRepoInfo)
    Dim totLEN As Long

    Public Sub New(ByVal zacrepoCFG As sd.tREPO)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ' sicurezze
        SD_GRP.Text = BEST_LIB.Funzioni.GetMess(307)
        DEL_FILE_BUT.Text = BEST_LIB.Funzioni.GetMess(48)
        CANC_BUT.Text = BEST_LIB.Funzioni.GetMess(25)
        ADD_FILE_BUT.Text = BEST_LIB.Funzioni.GetMess(23)

        Me.Text = BEST_LIB.Funzioni.GetMess(66)
        Me.Label1.Text = BEST_LIB.Funzioni.GetMess(344) '"PLAY"

        meZACREPO = zacrepoCFG

        ' Must follow the assignment of meZACREPO, because update_repo reads the repository to
        ' fill the list.
        update_repo()
        ' Users below the Customer level see labelZAC in the title in place of the word ZAC.
        If myLev < UserLevel.Customer Then
            Me.Text = Me.Text.Replace("ZAC", labelZAC)
        End If

    End Sub
    Public Sub sync_repo()
        ' The repository type and the pending queue go to REPO_SYNC. The Finally block disposes
        ' the service even if sync throws.
        Dim svc As New REPO_SYNC(meZACREPO.type, pathQueue)
        Try
            svc.sync()
        Finally
            svc.Dispose()
        End Try
    End Sub
    Private Sub OTH_PROJ_IMP_Click(sender As System.Object, e As System.EventArgs)
        Dim d As New OpenFileDialog
        d.InitialDirectory = BEST_LIB.Funzioni.projectDIR.FullName
        d.Filter = "Zac Repo |*zac.conf"
        If d.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' import repo
            Dim p As New DirectoryInfo(Path.GetDirectoryName(d.FileName))

            Dim r As sd.tREPO = New sd.tREPO()
            r.init(RepoType.MESSAGE)
            Dim doc As New XmlDocument
            ' The configuration is read by its fixed name from the folder of the chosen file,
            ' whatever the chosen file is called.
            doc.Load(p.FullName & "\msg_zac.conf")
            r.load_xml(doc.Item("ZAC_REPO"))
            For Each mn As String In r.list_of_mnemokeys
                ' rileggo il file da importare
                Dim fn = r.seek_id_by_mnemokey(mn).ToString.PadLeft(3, "0"c) & ".zac"
                Dim SLU_PATH As String = System.IO.Path.Combine(p.FullName, fn)

                Dim fileBytes As Byte() = System.IO.File.ReadAllBytes(SLU_PATH)
                ' se il numero è già inserito lo incremento
                If Not String.IsNullOrEmpty(meZACREPO.seek_id_by_mnemokey(mn)) Then
                    ' A clashing key gets the current millisecond appended, so key 12 at 345 ms
                    ' becomes 12345.
                    mn += Now.Millisecond.ToString
                End If
                ' A negative id means no id is free. The import then stops, and keys already added
                ' stay in the repository.
                Dim id As Integer = meZACREPO.valid_id
                If id < 0 Then
                    MsgBox(BEST_LIB.Funzioni.GetMess(117), MsgBoxStyle.Critical)
                    Exit For
                End If
                meZACREPO.add(mn, id, 0)
                Dim dest_fn = id.ToString.PadLeft(3, "0"c) & ".zac"
                Dim dest_SLU_PATH As String = System.IO.Path.Combine(BEST_LIB.Funzioni.repoSLUInfo.FullName, dest_fn)
                File.WriteAllBytes(dest_SLU_PATH, fileBytes)
            Next
            ' Setting DialogResult closes the modal dialog with Retry.
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        End If
    End Sub
    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        ' The queue is synced first, and only then is msg_zac.conf created or overwritten from the
        ' repository.
        PlaySound.Stop()
        sync_repo()
        Dim mf As System.IO.Stream = System.IO.File.Create(BEST_LIB.Funzioni.repoSLUInfo.FullName & "\msg_zac.conf")
        Try
            meZACREPO.export_xml(mf)
        Finally
            mf.Close()
        End Try
        ObjManager.update_save_button()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub ADD_FILE_BUT_Click(sender As System.Object, e As System.EventArgs) Handles ADD_FILE_BUT.Click
        Dim baseDir As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\EV1000"
        Dim WORK_PROJ_DIR As String = System.IO.Path.Combine(baseDir, "Projects")
        Dim WORK_ARCH_DIR As String = System.IO.Path.Combine(baseDir, "MESSAGES ARCHIVE")

        Dim d As New OpenFileDialog
        d.Filter = "Tutti i files|*.*"
        d.Multiselect = False
        d.RestoreDirectory = True
        d.InitialDirectory = WORK_ARCH_DIR
        d.CheckFileExists = True
        d.CheckPathExists = True
        If d.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' get_wave_params fills the wavPar structure from the file header. validate then
            ' decides whether the file is usable as is.
            Dim wav As New FileInfo(d.FileName)
            Dim wavPar As BEST_LIB.Strutture.WaveFormat = Nothing
            wavPar.get_wave_params(wav)
            If wavPar.validate(WAVETYPE.MESSAGE) Then
                add_new_file(d.FileName)
            Else
                ' si ipotizza un file MP3
                ' operazioni x rendere il file idoneo
                Dim origFile As New FileInfo(d.FileName)

                Dim sbarg As New System.Text.StringBuilder()
                sbarg.AppendFormat(" -i ""{0}"" ", d.FileName)
                ' Asks ffmpeg for 12000 Hz, one channel and unsigned 8-bit PCM. The output goes to
                ' tmpDIR as the original name plus .wav, so song.mp3 becomes song.mp3.wav.
                sbarg.AppendFormat(" -ar {0} -ac 1 -ab {1} -acodec pcm_u8", 12000, 8)

                tmpDIR.Create()
                Dim destF As String = String.Format("""{0}.wav""", Path.Combine(tmpDIR.FullName, origFile.Name))
                sbarg.AppendFormat(" -y {0}", destF)
                ' The quotes are needed only on the command line. The bare path is kept for
                ' FileInfo and add_new_file.
                destF = destF.Replace("""", "")
                Dim arguments = sbarg.ToString
                Try
                    Dim soxProcessInfo = New ProcessStartInfo With {.FileName = "ffmpeg.exe ",
                                                                    .Arguments = arguments}

                    Dim soxProcess = Process.Start(soxProcessInfo)
                    ' Polls until ffmpeg exits, calling DoEvents so the form keeps repainting
                    ' meanwhile.
                    While Not soxProcess.HasExited
                        Application.DoEvents()
                    End While

                Catch ex As Exception

                End Try

                ' If conversion produced no file, wavPar keeps the original file's values,
                ' validation fails and message 279 is shown.
                Dim f As New FileInfo(destF)
                If f.Exists Then wavPar.get_wave_params(f)

                If wavPar.validate(WAVETYPE.MESSAGE) Then
                    add_new_file(destF)
                Else
                    MsgBox(BEST_LIB.Funzioni.GetMess(279), MsgBoxStyle.Critical)
                End If

            End If
        End If
        update_repo()
    End Sub
    Public Sub update_repo()
        FILE_LIST.Items.Clear()
        For Each s As String In meZACREPO.list_of_mnemokeys
            FILE_LIST.Items.Add(s)
        Next
        ' The list is rebuilt from the repository keys and left with nothing selected.
        FILE_LIST.ClearSelected()
    End Sub
    Public Sub add_new_file(ByVal filename As String)
        ' all'utente chiede il numero associato
        Dim vbInputBox As String = BEST_LIB.Funzioni.GetMess(156)
        Dim obj_name As String = filename.Split("\"c).Last
        ' The dialog title is the file name and the default key is the part before its first dot,
        ' so C:\a\12.wav gives title 12.wav and default 12.
        Dim mn As String = InputBox(vbInputBox, obj_name, filename.Split("\"c).Last.Split("."c).First)
        ' An empty answer, which is also what Cancel returns, adds nothing.
        If mn = "" Then Exit Sub
        Dim id As Integer = meZACREPO.valid_id
        If id < 0 Then
            MsgBox(BEST_LIB.Funzioni.GetMess(117), MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' verifico prima se il numero inserito non esista in repo
        If Not String.IsNullOrEmpty(meZACREPO.seek_id_by_mnemokey(mn)) Then
            MsgBox(BEST_LIB.Funzioni.GetMess(346), MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Only the repository entry is made here. The file itself waits in pathQueue with its id
        ' padded to three digits, for example 005.
        meZACREPO.add(mn, id, 0)
        Dim itm As New BEST_LIB.Strutture.WaveRepoInfo
        itm.id = id.ToString.PadLeft(3, "0"c)
        itm.path = filename
        pathQueue.Enqueue(itm)

    End Sub
    Private Sub DEL_FILE_BUT_Click(sender As System.Object, e As System.EventArgs) Handles DEL_FILE_BUT.Click
        ' rimuovere un file da repo
        Dim mn As String = FILE_LIST.SelectedItem.ToString
        ' bisogna verificare presenza in log zacs
        Dim res = BEST_LIB.Funzioni.get_wav_utilization(FILE_LIST.SelectedItem.ToString)
        ' A file that get_wav_utilization reports as in use is refused, showing where it is used.
        ' Otherwise the user must confirm with Yes.
        If res.isUsed Then
            MsgBox(BEST_LIB.Funzioni.GetMess(281) & ": " & res.text, MsgBoxStyle.Critical)
        ElseIf MsgBox(BEST_LIB.Funzioni.GetMess(286), MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim pathZAC As String = BEST_LIB.Funzioni.repoSLUInfo.FullName & meZACREPO.seek_id_by_mnemokey(mn) & ".zac"
            If File.Exists(pathZAC) Then
                meZACREPO.by_name -= pathZAC
            End If
            ' The entry is removed through ProjMan, and the list is refreshed afterwards from the
            ' repository.
            BEST_LIB.Funzioni.ProjMan.remove_repo_entry(meZACREPO.type, mn)
        End If
        update_repo()
    End Sub
    Private Sub FILE_LIST_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles FILE_LIST.SelectedIndexChanged
        Dim i = FILE_LIST.SelectedIndex()
        DEL_FILE_BUT.Enabled = i >= 0
    End Sub
    Private Sub SD_IMG_Click(sender As System.Object, e As System.EventArgs) Handles SD_IMG.Click
        FILE_LIST.ClearSelected()
    End Sub
    Public Sub import_repo()
        Dim doc As New XmlDocument
        ' Loads zac_msg_conf.zac from the repository folder into the current repository. The file
        ' is then deleted and the dialog closes with Retry.
        doc.Load(BEST_LIB.Funzioni.repoSLUInfo.FullName & "\zac_msg_conf.zac")
        meZACREPO.load_xml(doc.Item("ZAC_REPO"))
        File.Delete(BEST_LIB.Funzioni.repoSLUInfo.FullName & "\zac_msg_conf.zac")
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub
    ''' <summary>
    ''' Hands the repository back as this form holds it, including keys added in this session.
    ''' </summary>
    Public Function returnREPO() As sd.tREPO
        Return meZACREPO
    End Function
    Private Sub OPEN_BUT_Click(sender As Object, e As EventArgs) Handles OPEN_BUT.Click
        Try
            Dim mn As String = FILE_LIST.SelectedItem.ToString
            Dim pathZAC As String = BEST_LIB.Funzioni.repoSLUInfo.FullName & meZACREPO.seek_id_by_mnemokey(mn) & ".zac"
            ' A file added in this session has no .zac in the folder yet. Its source path is found
            ' in pathQueue by comparing the repository id with the queued padded id.
            If Not File.Exists(pathZAC) Then
                For Each item In pathQueue
                    If meZACREPO.seek_id_by_mnemokey(mn) = item.id Then
                        pathZAC = item.path
                        Exit For
                    End If
                Next
            End If

            PlaySound.Stop()
            PlaySound.SoundLocation = pathZAC
            PlaySound.Load()
            ' Any failure, such as no selection or an unreadable file, is swallowed, and nothing
            ' plays.
            PlaySound.Play()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CANC_BUT_Click(sender As Object, e As EventArgs) Handles CANC_BUT.Click
        PlaySound.Stop()

        ' Each id queued in this session is applied to the repository through by_id.
        For Each item In pathQueue
            meZACREPO.by_id -= item.id
        Next

    End Sub
End Class
