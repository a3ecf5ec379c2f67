' Dialog that edits the ZAC message repository: a list of named entries, each tied to a
' three-digit id and a ".zac" sound file in the repository folder. The list box is rebuilt from
' the repository by update_repo, which also runs sync_repo, so most edits sync at once. New files
' are not copied when they are added: their id and source path wait in pathQueue until REPO_SYNC
' processes them. OK syncs and then writes the repository to msg_zac.conf. Cancel removes the
' queued entries before syncing.
Imports BEST_LIB
Public Class ZAC_REPO_CONFIG
    ''' <summary>
    ''' Repository edited in place by every handler; returnREPO hands it back to the caller.
    ''' </summary>
    Private meZACREPO As sd.tREPO = Nothing
    ''' <summary>
    ''' Shared player, so that OK, Cancel and Open can stop whatever Open started.
    ''' </summary>
    Private PlaySound As Media.SoundPlayer = New Media.SoundPlayer()
    ''' <summary>
    ''' Entries added in this session whose files are not yet in the repository folder; Open and
    ''' Cancel also read it.
    ''' </summary>
    Private pathQueue As Queue(Of Strutture.WaveRepoInfo) = New Queue(Of Strutture.WaveRepoInfo)
    Private totLEN As Long

    ''' <summary>
    ''' The captions come from localized messages, and the list is filled straight away, which also
    ''' runs a first sync.
    ''' </summary>
    Public Sub New(zacrepoCFG As sd.tREPO)
        InitializeComponent()
        SD_GRP.Text = BEST_LIB.Funzioni.GetMess(307)
        DEL_FILE_BUT.Text = BEST_LIB.Funzioni.GetMess(48)
        CANC_BUT.Text = BEST_LIB.Funzioni.GetMess(25)
        ADD_FILE_BUT.Text = BEST_LIB.Funzioni.GetMess(23)
        Me.Text = BEST_LIB.Funzioni.GetMess(66)
        Label1.Text = BEST_LIB.Funzioni.GetMess(344)

        meZACREPO = zacrepoCFG
        Me.update_repo()
        ' Users below supervisor level see the configured label instead of "ZAC" in the title.
        If (BEST_LIB.Funzioni.myLev < BEST_H.UserLevel.SUPERVISOR) Then Me.Text = Me.Text.Replace("ZAC", BEST_LIB.Funzioni.labelZAC)
    End Sub

    Public Sub sync_repo()
        ' The repository type and the pending queue are the only inputs given to the sync object.
        Dim _zacSync As REPO_SYNC = New REPO_SYNC(meZACREPO.type, pathQueue)
        _zacSync.sync()
        _zacSync.Dispose()

    End Sub


    Private Sub OTH_PROJ_IMP_Click(sender As Object, e As EventArgs)

        ''Dialog per selezionare la cartella di destinazione
        Dim selectDirDiag As OpenFileDialog = New OpenFileDialog()
        selectDirDiag.InitialDirectory = BEST_LIB.Funzioni.projectDIR.FullName
        selectDirDiag.Filter = "Zac Repo |*zac.conf"
        'se Ok procedo con la copia dei file   
        If selectDirDiag.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'preparo le directories
            Dim dirSORG As IO.DirectoryInfo = New IO.DirectoryInfo(IO.Path.GetDirectoryName(selectDirDiag.FileName))
            Dim _reposorg As sd.tREPO = Nothing
            _reposorg.init(BEST_H.RepoType.ZACREPO)
            Dim xmldoc As Xml.XmlDocument = New Xml.XmlDocument()
            xmldoc.Load(dirSORG.FullName & "\msg_zac.conf")
            _reposorg.load_xml(xmldoc("ZAC_REPO"))
            For Each mnk As String In _reposorg.list_of_mnemokeys
                ' The source file name is the id padded to three digits, for example id 7 becomes
                ' "007.zac".
                Dim zacid As String = _reposorg.seek_id_by_mnemokey(mnk).ToString.PadLeft(3, "0") & ".zac"
                Dim zacsRC As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(dirSORG.FullName, zacid))
                Dim lastID As Integer
                ' On a name clash, the current millisecond is appended, so "bell" might become
                ' "bell482".
                If Not String.IsNullOrEmpty(meZACREPO.seek_id_by_mnemokey(mnk)) Then mnk &= System.DateTime.Now.Millisecond.ToString
                lastID = meZACREPO.valid_id
                ' A negative id means no free id is left. The loop stops there, and entries
                ' imported before this point stay.
                If lastID < 0 Then
                    MsgBox(BEST_LIB.Funzioni.GetMess(117), MsgBoxStyle.Critical)
                    Exit For
                End If
                meZACREPO.add(mnk, lastID, BEST_H.txOption.FREQUENCES)
                zacid = lastID.ToString.PadLeft(3, "0") & ".zac"
                ' The sound is copied under the newly assigned id, not its id in the source
                ' project.
                IO.File.WriteAllBytes(IO.Path.Combine(BEST_LIB.Funzioni.repoSLUInfo.FullName, zacid), zacsRC)
            Next
            Me.DialogResult = Windows.Forms.DialogResult.Retry 'segnalo di aggiornare l'form padre
        End If
    End Sub

    Private Sub OK_BUT_Click(sender As Object, e As EventArgs) Handles OK_BUT.Click
        PlaySound.Stop()
        sync_repo()
        Dim fso_out As IO.Stream = IO.File.Create(BEST_LIB.Funzioni.repoSLUInfo.FullName & "\msg_zac.conf")
        meZACREPO.export_xml(fso_out)
        fso_out.Close()
        Globals.ObjManager.update_save_button()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ADD_FILE_BUT_Click(sender As Object, e As EventArgs) Handles ADD_FILE_BUT.Click
        Dim pathMyDocEV1000 As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\EV1000"
        Dim pathDIR As String = IO.Path.Combine(pathMyDocEV1000, "Projects")
        Dim pathFIL As String = IO.Path.Combine(pathMyDocEV1000, "MESSAGES ARCHIVE")
        ''Dialog per selezionare la cartella di destinazione
        Dim selectDirDiag As OpenFileDialog = New OpenFileDialog()
        selectDirDiag.Filter = "Tutti i files|*.*"
        selectDirDiag.Multiselect = False
        selectDirDiag.RestoreDirectory = True
        selectDirDiag.InitialDirectory = pathFIL
        selectDirDiag.CheckFileExists = True
        selectDirDiag.CheckPathExists = True
        Dim outcome_wavFINFO As IO.FileInfo
        Dim outcome_wavpar As Strutture.WaveFormat = Nothing

        If selectDirDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            outcome_wavFINFO = New IO.FileInfo(selectDirDiag.FileName)
            outcome_wavpar.get_wave_params(outcome_wavFINFO)

            ' Files that already pass the acoustic check are queued as they are; any other file
            ' goes through ffmpeg first.
            If outcome_wavpar.validate(BEST_H.WAVETYPE.ACUSTIC) Then
                Me.add_new_file(selectDirDiag.FileName)
            Else
                'effettuo il sampling del file
                Dim sampleFINFO As IO.FileInfo = New IO.FileInfo(selectDirDiag.FileName)
                Dim params As System.Text.StringBuilder = New System.Text.StringBuilder
                params.AppendFormat(" -i ""{0}"" ", selectDirDiag.FileName)
                ' Resamples to 32 kHz, mono, unsigned 8-bit PCM, the format that the list view
                ' checks for.
                params.AppendFormat(" -ar {0} -ac 1 -ab {1} -acodec pcm_u8", 32000, 8)
                BEST_LIB.Funzioni.tmpDIR.Create()
                ' The output keeps the full source name plus ".wav", for example "song.mp3"
                ' becomes "song.mp3.wav" in the temp folder. The quotes are needed on the command
                ' line.
                Dim outcomename As String = String.Format("""{0}.wav""", IO.Path.Combine(BEST_LIB.Funzioni.tmpDIR.FullName, sampleFINFO.Name))
                params.AppendFormat(" -y {0}", outcomename)
                ' The quotes are stripped again so that the name can be used as a file path below.
                outcomename = outcomename.Replace("""", "")
                Dim Arg As String = params.ToString

                Try
                    Dim p As Process = Process.Start(New ProcessStartInfo With {.FileName = "ffmpeg.exe ", .Arguments = Arg})
                    ' Polls until ffmpeg exits, pumping UI messages so the dialog keeps
                    ' repainting.
                    Do While Not p.HasExited
                        Application.DoEvents()
                    Loop
                Catch ex As Exception

                End Try
                Dim outcome_wavFINFO_TMP As IO.FileInfo = New IO.FileInfo(outcomename)
                ' A failed start is swallowed above, so a missing output file is the only sign
                ' that the conversion failed.
                If Not outcome_wavFINFO_TMP.Exists Then
                    MsgBox(BEST_LIB.Funzioni.GetMess(279), MsgBoxStyle.Critical)
                ElseIf outcome_wavFINFO_TMP.Length > 1000000 Then
                    MsgBox(BEST_LIB.Funzioni.GetMess(279) & "   > 30sec", MsgBoxStyle.Critical)
                Else
                    outcome_wavpar.get_wave_params(outcome_wavFINFO_TMP)
                    If outcome_wavpar.validate(BEST_H.WAVETYPE.ACUSTIC) Then Me.add_new_file(outcomename) Else MsgBox(BEST_LIB.Funzioni.GetMess(279), MsgBoxStyle.Critical)
                End If
            End If
        End If

        Me.update_repo()

    End Sub

    ''' <summary>
    ''' Runs after every add and delete, so each change is synced right away.
    ''' </summary>
    Public Sub update_repo()
        FILE_LIST.Items.Clear()
        For Each _mn As String In meZACREPO.list_of_mnemokeys
            FILE_LIST.Items.Add(_mn)
        Next
        FILE_LIST.ClearSelected()
        Me.sync_repo()
    End Sub

    Public Sub add_new_file(filename As String)
        ' The dialog title is the file name and the default answer is the text before its first
        ' dot, for example "bell.tone.wav" gives "bell". If the user cancels, an empty string
        ' comes back.
        Dim _name As String = InputBox(BEST_LIB.Funzioni.GetMess(156),
                                       filename.Split("\").Last, filename.Split("\").Last.Split(".").First)

        If _name = "" Then Exit Sub
        Dim newID As Integer = meZACREPO.valid_id
        If newID < 0 Then
            MsgBox(BEST_LIB.Funzioni.GetMess(117), MsgBoxStyle.Critical)
            Exit Sub
        ElseIf meZACREPO.seek_id_by_mnemokey(_name) <> "" Then
            MsgBox(BEST_LIB.Funzioni.GetMess(346), MsgBoxStyle.Critical)
            Exit Sub
        Else
            meZACREPO.add(_name, newID, BEST_H.txOption.FREQUENCES)
            Dim pathid As Strutture.WaveRepoInfo = Nothing
            pathid.id = newID.ToString.PadLeft(3, "0")
            pathid.path = filename
            ' Only the id and source path are recorded here; REPO_SYNC handles the file itself.
            pathQueue.Enqueue(pathid)

        End If

    End Sub

    Private Sub DEL_FILE_BUT_Click(sender As Object, e As EventArgs) Handles DEL_FILE_BUT.Click
        ' Assumes a selection; the delete button is enabled only while an index is selected.
        Dim zacname As String = FILE_LIST.SelectedItem.ToString
        Dim util As Strutture.UsedDestinations = BEST_LIB.Funzioni.get_wav_utilization(FILE_LIST.SelectedItem.ToString)
        ' An entry still used by any destination cannot be deleted; the message lists where it is
        ' used.
        If util.isUsed Then
            MsgBox(BEST_LIB.Funzioni.GetMess(281) & ": " & util.text, MsgBoxStyle.Critical)
        ElseIf MsgBox(BEST_LIB.Funzioni.GetMess(286), MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim fo As String = BEST_LIB.Funzioni.repoSLUInfo.FullName & meZACREPO.seek_id_by_mnemokey(zacname) & ".zac"
            If IO.File.Exists(fo) Then meZACREPO.by_name -= fo
            ' The project manager is asked to remove the entry by name, and the list is rebuilt
            ' afterwards.
            BEST_LIB.Funzioni.ProjMan.remove_repo_entry(meZACREPO.type, zacname)
        End If
        Me.update_repo()

    End Sub

    ''' <summary>
    '''  Gestisce il comportamento della listbox in funzione dell'item selezionato
    '''   visualizza dimensione e frequenza di campionamento del file associato all'indice selezionato
    ''' </summary>
    Private Sub FILE_LIST_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FILE_LIST.SelectedIndexChanged
        ' Clearing the selection also lands here; the empty-selection error below is swallowed by
        ' the Catch.
        Dim idx As Integer = Me.FILE_LIST.SelectedIndex
        Me.DEL_FILE_BUT.Enabled = (idx >= 0)
        Dim zacname As String
        Dim _wf As Strutture.WaveFormat = Nothing
        Try
            zacname = FILE_LIST.SelectedItem.ToString
            Dim fullFIL As String = BEST_LIB.Funzioni.repoSLUInfo.FullName & meZACREPO.seek_id_by_mnemokey(zacname) & ".zac"
            TBoxDim.BackColor = Control.DefaultBackColor
            TBoxFc.BackColor = Control.DefaultBackColor
            ' A missing file shows zero for size and sample rate, both marked in red.
            If Not IO.File.Exists(fullFIL) Then
                TBoxFc.Text = "0"
                TBoxDim.Text = "0"
                TBoxDim.BackColor = Drawing.Color.Red
                TBoxFc.BackColor = Drawing.Color.Red

            Else
                Dim _fi As IO.FileInfo = New IO.FileInfo(fullFIL)
                TBoxDim.Text = _fi.Length
                ' Red marks a file over 1,000,000 bytes or a sample rate other than 32000, the
                ' same limits that the add path uses.
                If _fi.Length > 1000000 Then TBoxDim.BackColor = Drawing.Color.Red
                _wf.get_wave_params(_fi)
                TBoxFc.Text = _wf.freq_sample
                If _wf.freq_sample <> 32000 Then TBoxFc.BackColor = Drawing.Color.Red
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SD_IMG_Click(sender As Object, e As EventArgs) Handles SD_IMG.Click
        FILE_LIST.ClearSelected()
    End Sub

    Public Sub import_repo()
        Dim xmldoc As Xml.XmlDocument = New Xml.XmlDocument()
        ' The imported file is loaded into the current repository and then deleted, so the import
        ' happens only once.
        xmldoc.Load(BEST_LIB.Funzioni.repoSLUInfo.FullName & "\zac_msg_conf.zac")
        meZACREPO.load_xml(xmldoc("ZAC_REPO"))
        IO.File.Delete(BEST_LIB.Funzioni.repoSLUInfo.FullName & "\zac_msg_conf.zac")
        Me.DialogResult = Windows.Forms.DialogResult.Retry 'segnalo di aggiornare l'form padre
    End Sub

    Public Function returnREPO() As sd.tREPO
        Return meZACREPO
    End Function

    Private Sub OPEN_BUT_Click(sender As Object, e As EventArgs) Handles OPEN_BUT.Click
        Try
            Dim zacname As String = FILE_LIST.SelectedItem.ToString
            Dim fileSRC As String = BEST_LIB.Funzioni.repoSLUInfo.FullName & meZACREPO.seek_id_by_mnemokey(zacname) & ".zac"
            ' An entry added in this session has no file in the repository folder yet, so its
            ' queued source path is played instead.
            If Not IO.File.Exists(fileSRC) Then
                For Each _PW As Object In pathQueue
                    If meZACREPO.seek_id_by_mnemokey(zacname) = _PW.id Then
                        fileSRC = _PW.path
                        Exit For
                    End If
                Next
            End If
            PlaySound.Stop()
            PlaySound.SoundLocation = fileSRC

            PlaySound.Load()
            PlaySound.Play()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub CANC_BUT_Click(sender As Object, e As EventArgs) Handles CANC_BUT.Click
        PlaySound.Stop()
        ' Each queued id is removed from the repository, undoing this session's additions before
        ' the sync.
        For Each _PW As Strutture.WaveRepoInfo In pathQueue
            meZACREPO.by_id -= _PW.id
        Next
        ' The sync drops the files already copied for them.
        sync_repo()
    End Sub
End Class
