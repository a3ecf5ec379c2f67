' Manages a repository of audio messages keyed by mnemonic names: it lists the keys, adds files
' (converting them with ffmpeg when their format does not validate), deletes entries that are not
' in use, previews audio and, on OK, writes the repository to XML. Each addition is recorded in
' the shared meSLUREPO and also queued in pathQueue with its source path. sync_repo hands that
' queue to REPO_SYNC; it runs after every list refresh and on OK. Cancel first removes the queued
' ids from the repository and then syncs again.
Imports System.IO
Imports System.Text
Imports BEST_LIB
Imports USB_LIB
Imports System.Diagnostics
Public Class SLU_REPO_CONFIG
  ''' <summary>
  ''' Replaced in the constructor by the caller's repository, so every handler works on that
  ''' caller's instance.
  ''' </summary>
  Dim meSLUREPO As New sd.tREPO
  Dim PlaySound As New System.Media.SoundPlayer
  ''' <summary>
  ''' Entries added in this session; nothing here dequeues them, so Cancel and preview can still
  ''' walk every addition.
  ''' </summary>
  Dim pathQueue As New Queue(Of Strutture.WaveRepoInfo)
  Dim totLEN As Long
  ''' <summary>
  ''' The repository is assigned before update_repo so the list shows its keys; that first refresh
  ''' also syncs with an empty queue.
  ''' </summary>
  Sub New(ByVal slurepoCFG As sd.tREPO)
    InitializeComponent()
    SD_GRP.Text = Funzioni.GetMess(307)
    DEL_FILE_BUT.Text = Funzioni.GetMess(48)
    ADD_FILE_BUT.Text = Funzioni.GetMess(23)
    CANC_BUT.Text = Funzioni.GetMess(25)
    Me.Text = Funzioni.GetMess(65)
    Label1.Text = Funzioni.GetMess(344)
    meSLUREPO = slurepoCFG
    update_repo()

  End Sub
  Sub sync_repo()
    Dim syncro As New REPO_SYNC(meSLUREPO.type, pathQueue)
    syncro.sync()
    syncro.Dispose()
  End Sub
  Private Sub OK_BUT_Click(sender As Object, e As EventArgs) Handles OK_BUT.Click
    PlaySound.Stop()
    sync_repo()
    ' File.Create overwrites any existing msg_slu.conf in the repository folder; the sync runs
    ' before it.
    Dim xmlStream As Stream = File.Create(Funzioni.repoSLUInfo.FullName & "\msg_slu.conf")
    meSLUREPO.export_xml(xmlStream)
    xmlStream.Close()
    Globals.ObjManager.update_save_button()
    Me.DialogResult = Windows.Forms.DialogResult.OK
  End Sub

  Private Sub ADD_FILE_BUT_Click(sender As Object, e As EventArgs) Handles ADD_FILE_BUT.Click
    Dim myDocs As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\EV1000"
    Dim projDIR = IO.Path.Combine(myDocs, "Projects")
    Dim archiveDir = IO.Path.Combine(myDocs, "MESSAGES ARCHIVE")
    With New OpenFileDialog
      .Filter = "Tutti i files|*.*"
      .Multiselect = False
      .RestoreDirectory = True
      .InitialDirectory = archiveDir
      .CheckFileExists = True
      .CheckPathExists = True
      If .ShowDialog = Windows.Forms.DialogResult.OK Then
        Dim selectedFILE As New FileInfo(.FileName)

        Dim fmt As Strutture.WaveFormat
        fmt.get_wave_params(selectedFILE)
        ' A file that already validates as SLU format is added as is; any other file is converted
        ' first.
        If fmt.validate(BEST_H.WAVETYPE.SLU) Then
          add_new_file(.FileName)
        Else
          Dim originFILE As New FileInfo(.FileName)
          Dim paramList As New Text.StringBuilder
          paramList.AppendFormat(" -i ""{0}"" ", .FileName)
          ' Asks ffmpeg for 32000 Hz mono unsigned 8-bit PCM, the form validate is checked against
          ' afterwards.
          paramList.AppendFormat(" -ar {0} -ac 1 -ab {1} -acodec pcm_u8", 32000, 8)
          Funzioni.tmpDIR.Create()

          ' The path is quoted for the command line, then the quotes are stripped for FileInfo;
          ' e.g. picking msg.mp3 gives tmpDIR\msg.mp3.wav.
          Dim outWAV = String.Format("""{0}.wav""", (IO.Path.Combine(Funzioni.tmpDIR.FullName, originFILE.Name)))
          paramList.AppendFormat(" -y {0}", outWAV)
          outWAV = outWAV.Replace("""", "")
          Dim ffped As String = paramList.ToString

          Try
            Dim ff_exec As Process
            ff_exec = Process.Start(New System.Diagnostics.ProcessStartInfo() With {.FileName = "ffmpeg.exe ", .Arguments = ffped})
            ' Pumps UI messages while waiting for ffmpeg to exit; if the start throws, the error
            ' is swallowed and the check below decides.
            While ff_exec.HasExited = False
              Application.DoEvents()
            End While

          Catch ex As Exception
          End Try
          Dim encodedFILE As New FileInfo(outWAV)
          ' With no output file, fmt keeps the source file's parameters, which already failed
          ' validation, so the error message is shown.
          If encodedFILE.Exists Then fmt.get_wave_params(encodedFILE)
          If fmt.validate(BEST_H.WAVETYPE.SLU) Then
            add_new_file(outWAV)
          Else
            MsgBox(Funzioni.GetMess(279), MsgBoxStyle.Critical)
          End If
        End If
      End If
    End With
    ' Runs whether or not a file was added.
    update_repo()
  End Sub

  Sub update_repo()
    FILE_LIST.Items.Clear()
    For Each objid As String In meSLUREPO.list_of_mnemokeys
      FILE_LIST.Items.Add(objid)
    Next
    FILE_LIST.ClearSelected()
    sync_repo()
  End Sub

  Sub add_new_file(ByVal filename As String)
    Dim meID As Integer

    ' The default key is the file name up to its first dot, e.g. "msg.mp3.wav" gives "msg".
    Dim defmneKEY As String = filename.Split("\").Last.Split(".").First
    Dim my_mnekey = InputBox(Funzioni.GetMess(156), filename.Split("\").Last, defmneKEY)

    ' An empty answer, which InputBox also returns on Cancel, adds nothing.
    If my_mnekey = "" Then Exit Sub
    ' A negative id means the repository has no free id; this is checked before the duplicate-key
    ' test.
    meID = meSLUREPO.valid_id
    If meID < 0 Then
      MsgBox(Funzioni.GetMess(117), MsgBoxStyle.Critical)
      Exit Sub
    End If
    If meSLUREPO.seek_id_by_mnemokey(my_mnekey) <> "" Then
      MsgBox(Funzioni.GetMess(346), MsgBoxStyle.Critical)
      Exit Sub
    End If


    Dim strFileName As String
    Dim strFolderpath As String = System.IO.Path.GetDirectoryName(filename)

    Dim objShell As Object
    objShell = CreateObject("Shell.Application")

    Dim objFolder As Object
    objFolder = objShell.NameSpace(strFolderpath.ToString)


    Dim objFolderItem As Object
    objFolderItem = objFolder.ParseName(System.IO.Path.GetFileName(filename))

    ' The shell detail at index 27 of the folder item is read as the audio duration string.
    strFileName = objFolder.GetDetailsOf(objFolderItem, 27)
    ' The shell detail string is parsed as a TimeSpan, e.g. "00:00:12" gives 12 seconds. An empty
    ' or unparsable detail gives length 0.
    Dim lenSPAN As TimeSpan
    TimeSpan.TryParse(strFileName, lenSPAN)
    Dim lenSECOND = lenSPAN.TotalSeconds
    meSLUREPO.add(my_mnekey, meID, lenSECOND)

    Dim fileEntry As New Strutture.WaveRepoInfo
    ' The id is zero-padded to three digits, e.g. 7 becomes "007", the form used for the ".slu"
    ' file names.
    fileEntry.id = meID.ToString.PadLeft(3, "0")
    fileEntry.path = filename
    fileEntry.audiolen = lenSECOND
    pathQueue.Enqueue(fileEntry)



  End Sub

  Private Sub DEL_FILE_BUT_Click(sender As Object, e As EventArgs) Handles DEL_FILE_BUT.Click
    ' Throws if nothing is selected; the button is enabled only while an index is selected.
    Dim my_mnekey_to_del As String = FILE_LIST.SelectedItem.ToString

    Dim wavuseInfo As Strutture.UsedDestinations = Funzioni.get_wav_utilization(FILE_LIST.SelectedItem.ToString)

    ' Messages still used elsewhere are refused, and the report lists where.
    If wavuseInfo.isUsed Then
      MsgBox(Funzioni.GetMess(281) & ": " & wavuseInfo.text, MsgBoxStyle.Critical)
      Exit Sub
    End If

    If (MsgBox(Funzioni.GetMess(286), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
      Dim selectedFILE = Funzioni.repoSLUInfo.FullName & meSLUREPO.seek_id_by_mnemokey(my_mnekey_to_del) & ".slu"
      ' by_name is adjusted only when the .slu file exists, while the project entry is removed in
      ' every case.
      If File.Exists(selectedFILE) Then meSLUREPO.by_name -= selectedFILE
      Funzioni.ProjMan.remove_repo_entry(meSLUREPO.type, FILE_LIST.SelectedItem.ToString)
    End If
    update_repo()
  End Sub

  ''' <summary>
  ''' Shows the file size and sample rate of the selected entry's .slu file, or zeros when it is
  ''' missing; exceptions such as an empty selection are swallowed.
  ''' </summary>
  Private Sub FILE_LIST_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FILE_LIST.SelectedIndexChanged
    Dim nidx = FILE_LIST.SelectedIndex
    Me.DEL_FILE_BUT.Enabled = nidx >= 0
    Dim mneKEY, pathSRC As String
    Try
      mneKEY = FILE_LIST.SelectedItem.ToString
      pathSRC = Funzioni.repoSLUInfo.FullName & meSLUREPO.seek_id_by_mnemokey(mneKEY) & ".slu"
      If Not File.Exists(pathSRC) Then
        TBoxFc.Text = "0"
        TBoxDim.Text = "0"
      Else
        Dim cnsFILE As New FileInfo(pathSRC)
        TBoxDim.Text = cnsFILE.Length
        Dim cnsFMT As New Strutture.WaveFormat
        cnsFMT.get_wave_params(cnsFILE)

        TBoxFc.Text = cnsFMT.freq_sample
      End If

    Catch ex As Exception

    End Try
  End Sub

  Private Sub SD_IMG_Click(sender As Object, e As EventArgs) Handles SD_IMG.Click
    Me.FILE_LIST.ClearSelected()
  End Sub

  ''' <summary>
  ''' Replaces the repository contents from slu_msg_conf.slu, deletes that file, and closes the
  ''' dialog with Retry.
  ''' </summary>
  Sub import_repo()
    Dim parser As New Xml.XmlDocument
    parser.Load(Funzioni.repoSLUInfo.FullName & "\slu_msg_conf.slu")
    meSLUREPO.load_xml(parser("SLU_REPO"))
    IO.File.Delete(Funzioni.repoSLUInfo.FullName & "\slu_msg_conf.slu")
    Me.DialogResult = Windows.Forms.DialogResult.Retry
  End Sub

  Function returnREPO() As sd.tREPO
    Return meSLUREPO
  End Function


  ''' <summary>
  ''' Copies every message of another project's repository under fresh ids with length 0; a clashing
  ''' key gets the current millisecond appended, e.g. "alarm" at 345 ms becomes "alarm345".
  ''' </summary>
  Private Sub OTH_PROJ_IMP_Click(sender As Object, e As EventArgs)
    With New Windows.Forms.OpenFileDialog
      .InitialDirectory = Funzioni.projectDIR.FullName
      .Filter = "Slu Repo |*slu.conf"
      If .ShowDialog = Windows.Forms.DialogResult.OK Then
        Dim pinfo As New IO.DirectoryInfo(IO.Path.GetDirectoryName(.FileName))
        Dim sluREPO_SRC As New sd.tREPO
        sluREPO_SRC.init(BEST_H.RepoType.SLU_REPO)
        Dim xml_slu_repo As New Xml.XmlDocument
        xml_slu_repo.Load(pinfo.FullName & "\msg_slu.conf")
        sluREPO_SRC.load_xml(xml_slu_repo("SLU_REPO"))
        For Each mneKEY As String In sluREPO_SRC.list_of_mnemokeys
          Dim objID = sluREPO_SRC.seek_id_by_mnemokey(mneKEY).ToString.PadLeft(3, "0") & ".slu"
          Dim wavdata As Byte() = File.ReadAllBytes(IO.Path.Combine(pinfo.FullName, objID))
          If Not String.IsNullOrEmpty(meSLUREPO.seek_id_by_mnemokey(mneKEY)) Then mneKEY = mneKEY & Now.Millisecond.ToString
          Dim newID = meSLUREPO.valid_id
          If newID < 0 Then
            MsgBox(Funzioni.GetMess(117), MsgBoxStyle.Critical)
            ' Files copied before the ids ran out stay in place.
            Exit For
          End If
          meSLUREPO.add(mneKEY, newID, 0)
          Dim newIDN = newID.ToString.PadLeft(3, "0") & ".slu"
          IO.File.WriteAllBytes(IO.Path.Combine(Funzioni.repoSLUInfo.FullName, newIDN), wavdata)
        Next
        Me.DialogResult = Windows.Forms.DialogResult.Retry
      End If

    End With
  End Sub

  Private Sub OPEN_BUT_Click(sender As Object, e As EventArgs) Handles OPEN_BUT.Click
    Try
      Dim nidx = FILE_LIST.SelectedItem.ToString
      ' Plays the repository copy when it exists, otherwise the queued source path of a file added
      ' this session.
      Dim mneKEY = Funzioni.repoSLUInfo.FullName & meSLUREPO.seek_id_by_mnemokey(nidx) & ".slu"
      If Not File.Exists(mneKEY) Then

        For Each wavinf In pathQueue
          ' Matches the id string against the zero-padded ids stored in the queue.
          If meSLUREPO.seek_id_by_mnemokey(nidx) = wavinf.id Then
            mneKEY = wavinf.path
            Exit For
          End If
        Next

      End If
      PlaySound.Stop()
      PlaySound.SoundLocation = mneKEY
      PlaySound.Load()
      PlaySound.Play()
    Catch ex As Exception
    End Try
  End Sub

  Private Sub CANC_BUT_Click(sender As Object, e As EventArgs) Handles CANC_BUT.Click
    PlaySound.Stop()
    ' Every id added this session is removed from the repository; DialogResult is not set here.
    For Each ntem In pathQueue

      meSLUREPO.by_id -= ntem.id

    Next
    ' The sync drops the files already copied for them.
    sync_repo()

  End Sub
End Class
