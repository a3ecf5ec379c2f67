' Lets the user manage the repository of SLU audio messages passed in as a tREPO: it lists its
' mnemonic keys, adds wave files (converting them with ffmpeg when they fail format validation),
' deletes unused entries and plays entries. Each file added through add_new_file is written into
' the repo at once, but its source path is only queued in pathQueue. OK hands that queue to
' REPO_SYNC and then writes the repo as XML, while Cancel removes the queued ids from the repo
' again. update_repo rebuilds the key list after every add or delete.
Imports System.Xml
Imports System.ComponentModel
Imports BEST_LIB.sd
Imports BEST_LIB.Funzioni
Imports BEST_LIB.BEST_H
Imports System.IO
Imports BEST_LIB.Strutture
Imports System.Environment
Imports System.Text
Imports System.Media

Public Class SLU_REPO_CONFIG

    Private meSLUREPO As BEST_LIB.sd.tREPO

    Private PlaySound As New SoundPlayer
    ''' <summary>
    ''' Files added in this session whose audio is not yet in the repo folder; read by sync_repo, by
    ''' OPEN_BUT as a playback fallback and by CANC_BUT to roll the entries back.
    ''' </summary>
    Private pathQueue As New Queue(Of WaveRepoInfo)
    Private totLEN As Long


    Public Sub New(slurepoCFG As BEST_LIB.sd.tREPO)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        SD_GRP.Text = GetMess(307)
        DEL_FILE_BUT.Text = GetMess(48)
        ADD_FILE_BUT.Text = GetMess(23)
        CANC_BUT.Text = GetMess(25)
        Me.Text = GetMess(65)
        Label1.Text = GetMess(344)

        meSLUREPO = slurepoCFG
        update_repo()

    End Sub

    ''' <summary>
    ''' The sync object gets the repo type and the pending queue, and is disposed right after sync;
    ''' OK_BUT calls this before the repo XML is written.
    ''' </summary>
    Sub sync_repo()
        With New REPO_SYNC(meSLUREPO.type, pathQueue)
            .sync()
            .Dispose()
        End With
    End Sub

    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        ' XML CONFIG
        PlaySound.Stop()
        sync_repo()
        ' File.Create overwrites any existing msg_slu.conf, so the export replaces the whole
        ' configuration.
        Dim tCfgSTREAM As IO.Stream = IO.File.Create(repoSLUInfo.FullName & "\msg_slu.conf")
        meSLUREPO.export_xml(tCfgSTREAM)
        tCfgSTREAM.Close()

        ObjManager.update_save_button()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub ADD_FILE_BUT_Click(sender As System.Object, e As System.EventArgs) Handles ADD_FILE_BUT.Click


        Dim slu_msg_mess_path As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "EV1000"
        Dim SLU_MES_PROJ As String = Path.Combine(slu_msg_mess_path, "Projects")
        Dim SLU_MES_ARC As String = Path.Combine(slu_msg_mess_path, "MESSAGES ARCHIVE")

        With New OpenFileDialog()
            .Filter = "Tutti i files|*.*"
            .Multiselect = False
            .RestoreDirectory = True
            .InitialDirectory = SLU_MES_ARC
            .CheckFileExists = True
            .CheckPathExists = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim tFFINFO As New IO.FileInfo(.FileName)
                Dim fmtWF As New WaveFormat
                fmtWF.get_wave_params(tFFINFO)

                ' A file that already passes the SLU format check is added with its original path;
                ' anything else goes through an ffmpeg conversion first.
                If fmtWF.validate(WAVETYPE.wfSLU) Then
                    add_new_file(.FileName)
                Else
                    Dim srcFFINFO As New IO.FileInfo(.FileName)
                    Dim ffArgsSB As New StringBuilder
                    ' ffmpeg is asked for 32000 Hz, mono, unsigned 8-bit PCM; the output keeps the
                    ' full source name plus ".wav" in tmpDIR, so "hello.mp3" becomes
                    ' "hello.mp3.wav", and -y overwrites an earlier conversion.
                    ffArgsSB.AppendFormat(" -i ""{0}"" ", .FileName)
                    ffArgsSB.AppendFormat(" -ar {0} -ac 1 -ab {1} -acodec pcm_u8", 32000, 8)
                    tmpDIR.Create()
                    Dim FFnewFILE = String.Format("""{0}.wav""", Path.Combine(tmpDIR.FullName, srcFFINFO.Name))
                    ffArgsSB.AppendFormat(" -y {0}", FFnewFILE)

                    ' Quotes were only needed on the command line; FileInfo needs the bare path.
                    FFnewFILE = FFnewFILE.Replace("""", "")
                    Dim CRManCMD As String = ffArgsSB.ToString
                    Try
                        Dim CRManSTI As New ProcessStartInfo
                        With CRManSTI
                            .FileName = "ffmpeg.exe "
                            .Arguments = CRManCMD
                        End With
                        Dim CRManPRO As Process = Process.Start(CRManSTI)
                        ' Busy-waits while pumping UI messages until ffmpeg ends; the empty Catch
                        ' means a failed start just falls through to the output check below.
                        While Not CRManPRO.HasExited
                            Application.DoEvents()
                        End While
                    Catch ex As Exception

                    End Try

                    Dim FFtmpFILE As New IO.FileInfo(FFnewFILE)

                    ' If no converted file exists, fmtWF still holds the original file's
                    ' parameters, so the validation fails again and the error message is shown.
                    If FFtmpFILE.Exists Then fmtWF.get_wave_params(FFtmpFILE)
                    If fmtWF.validate(WAVETYPE.wfSLU) Then
                        add_new_file(FFnewFILE)
                    Else
                        MsgBox(GetMess(279), MsgBoxStyle.Critical)
                    End If
                End If

            End If
        End With

        update_repo()

    End Sub

    Sub update_repo()

        FILE_LIST.Items.Clear()


        For Each tsyMNEMOKEY As String In meSLUREPO.list_of_mnemokeys
            FILE_LIST.Items.Add(tsyMNEMOKEY)
        Next
        FILE_LIST.ClearSelected()

    End Sub

    Sub add_new_file(filename As String)

        ' The default key is the file name up to its first dot, e.g. "voice.old.wav" gives
        ' "voice"; an empty answer (also what Cancel returns) adds nothing.
        Dim uixMsg = GetMess(156)
        Dim inputBoxTitle = filename.Split("\").Last
        Dim tSyMnemoKey = Microsoft.VisualBasic.InputBox( _
            uixMsg, _
            inputBoxTitle, _
            filename.Split("\").Last.Split(".").First)

        ' MNEMONICA
        If tSyMnemoKey = "" Then Exit Sub
        Dim tI8ValidID As Integer = meSLUREPO.valid_id
        ' A negative id means the repo has no free id left.
        If tI8ValidID < 0 Then
            MsgBox(GetMess(117), MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' A non-empty id for the key means it is already used, so duplicate keys are rejected.
        If meSLUREPO.seek_id_by_mnemokey(tSyMnemoKey) <> "" Then
            MsgBox(GetMess(346), MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' AUDIOLENGTH IN SECONDS

        Dim tSyImpDir As String = IO.Path.GetDirectoryName(filename)

        ' Late-bound Shell.Application COM object; the duration text comes from detail column 27
        ' of the file's folder.
        Dim oShell As Object
        oShell = CreateObject("Shell.Application")

        Dim oDir As Object
        oDir = oShell.NameSpace(tSyImpDir.ToString)

        Dim oFile As Object
        oFile = oDir.ParseName(Path.GetFileName(filename))

        Dim dtDETAILS As Object = oDir.GetDetailsOf(oFile, 27)
        ' A value such as "00:00:12" gives 12 seconds. An empty or unparsable value gives 0.
        Dim tSpan As TimeSpan
        TimeSpan.TryParse(CStr(dtDETAILS), tSpan)
        Dim tF32AudioLen As Double = tSpan.TotalSeconds

        ' The repo entry exists from here on, even though the audio file is only queued.
        meSLUREPO.add(tSyMnemoKey, tI8ValidID, tF32AudioLen)

        Dim tINFOWAV As New BEST_LIB.Strutture.WaveRepoInfo
        With tINFOWAV
            ' Ids are padded to three digits, e.g. 7 gives "007", the same form OPEN_BUT compares
            ' against and the import uses for "NNN.slu" names.
            .id = tI8ValidID.ToString.PadLeft(3, "0")
            .path = filename
            .audiolen = tF32AudioLen
        End With
        pathQueue.Enqueue(tINFOWAV)

    End Sub

    Private Sub DEL_FILE_BUT_Click(sender As System.Object, e As System.EventArgs) Handles DEL_FILE_BUT.Click
        ' Delete is only enabled while an item is selected (see FILE_LIST_SelectedIndexChanged),
        ' so SelectedItem is set here.
        Dim tsyFNAME As String = FILE_LIST.SelectedItem.ToString

        ' An entry still referenced elsewhere cannot be deleted; the message appends where it is
        ' used.
        Dim tu8Uti = get_wav_utilization(FILE_LIST.SelectedItem.ToString)
        If tu8Uti.isUsed Then
            MsgBox(GetMess(281) & ": " & tu8Uti.text, MsgBoxStyle.Critical)
        Else
            If MsgBox(GetMess(286), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim fNmPath = String.Concat(repoSLUInfo.FullName, meSLUREPO.seek_id_by_mnemokey(tsyFNAME), ".slu")
                ' The repo is only told to drop the file when the .slu file exists, but the
                ' project entry is removed in either case.
                If IO.File.Exists(fNmPath) Then meSLUREPO.by_name -= fNmPath
                ProjMan.remove_repo_entry(meSLUREPO.type, tsyFNAME)
            End If
        End If

        update_repo()

    End Sub

    Private Sub FILE_LIST_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles FILE_LIST.SelectedIndexChanged
        Dim tINDEX = FILE_LIST.SelectedIndex
        DEL_FILE_BUT.Enabled = (tINDEX >= 0)
    End Sub

    Private Sub SD_IMG_Click(sender As System.Object, e As System.EventArgs) Handles SD_IMG.Click
        FILE_LIST.ClearSelected()
    End Sub

    ''' <summary>
    ''' Loads slu_msg_conf.slu into the repo and deletes it; setting DialogResult closes the modal
    ''' dialog with Retry.
    ''' </summary>
    Sub import_repo()
        Dim rawDOC = New XmlDocument
        rawDOC.Load(repoSLUInfo.FullName & "\slu_msg_conf.slu")
        meSLUREPO.load_xml(rawDOC.Item("SLU_REPO"))
        IO.File.Delete(repoSLUInfo.FullName & "\slu_msg_conf.slu")
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Public Function returnREPO() As BEST_LIB.sd.tREPO
        Return meSLUREPO
    End Function

    ''' <summary>
    ''' Copies another project's repo into this one: each key's NNN.slu file is read from the chosen
    ''' folder and written to repoSLUInfo under a newly allocated id. These entries are not queued,
    ''' so Cancel does not undo them.
    ''' </summary>
    Private Sub OTH_PROJ_IMP_Click(sender As System.Object, e As System.EventArgs)

        Dim fDIALOG As New OpenFileDialog
        fDIALOG.InitialDirectory = projectDIR.FullName
        fDIALOG.Filter = "Slu Repo |*slu.conf"
        Dim result As DialogResult = fDIALOG.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then

            Dim tSLUDIR = New IO.DirectoryInfo(System.IO.Path.GetDirectoryName(fDIALOG.FileName))

            Dim impSLUREPO As BEST_LIB.sd.tREPO

            With impSLUREPO
                .init(RepoType.SlulinkRepo)
                Dim rawDOC = New XmlDocument
                rawDOC.Load(tSLUDIR.FullName & "\msg_slu.conf")
                .load_xml(rawDOC.Item("SLU_REPO"))

                Dim filename As String
                Dim filepath As String
                Dim i32ValidID As Integer
                Dim fBArr() As Byte
                Dim fDestNAme As String
                Dim fDestPATH As String

                For Each tsyMNEMOKEY As String In .list_of_mnemokeys
                    filename = impSLUREPO.seek_id_by_mnemokey(tsyMNEMOKEY).ToString.PadLeft(3, "0") & ".slu"
                    filepath = IO.Path.Combine(tSLUDIR.FullName, filename)
                    fBArr = System.IO.File.ReadAllBytes(filepath)

                    ' A colliding key gets the current millisecond appended, e.g. "intro" at 345
                    ' ms becomes "intro345".
                    If Not String.IsNullOrEmpty(meSLUREPO.seek_id_by_mnemokey(tsyMNEMOKEY)) Then tsyMNEMOKEY += Now.Millisecond.ToString

                    i32ValidID = meSLUREPO.valid_id
                    ' Running out of ids stops the import, keeping the entries already copied.
                    If i32ValidID < 0 Then
                        MsgBox(GetMess(117), MsgBoxStyle.Critical)
                        Exit For
                    End If
                    ' Imported entries get an audio length of 0.
                    meSLUREPO.add(tsyMNEMOKEY, i32ValidID, 0)
                    fDestNAme = i32ValidID.ToString.PadLeft(3, "0") & ".slu"
                    fDestPATH = IO.Path.Combine(repoSLUInfo.FullName, fDestNAme)
                    IO.File.WriteAllBytes(fDestPATH, fBArr)
                Next
            End With

            Me.DialogResult = Windows.Forms.DialogResult.Retry
        End If

    End Sub

    Private Sub OPEN_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OPEN_BUT.Click
        Try

            Dim tsyFNAME As String = FILE_LIST.SelectedItem.ToString
            ' Plays from the repo folder, falling back to the queued source path for a file added
            ' in this session; the empty Catch means a missing or unplayable file just plays
            ' nothing.
            Dim playPATH = repoSLUInfo.FullName & meSLUREPO.seek_id_by_mnemokey(tsyFNAME) & ".slu"
            If Not IO.File.Exists(playPATH) Then
                For Each queuedFILE As Object In pathQueue
                    If meSLUREPO.seek_id_by_mnemokey(tsyFNAME) = queuedFILE.id Then
                        playPATH = queuedFILE.path
                        Exit For
                    End If
                Next
            End If

            ' Stops any earlier sound before the new location is loaded.
            PlaySound.Stop()
            PlaySound.SoundLocation = playPATH
            PlaySound.Load()
            PlaySound.Play()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CANC_BUT_Click(sender As System.Object, e As System.EventArgs) Handles CANC_BUT.Click

        PlaySound.Stop()

        ' Removes by id every entry added through add_new_file in this session, leaving the repo
        ' as it was before those adds.
        For Each tuiFF In pathQueue
            meSLUREPO.by_id -= tuiFF.id
        Next

    End Sub
End Class
