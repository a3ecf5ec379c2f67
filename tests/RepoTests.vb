Imports QUADAVO
Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Funzioni

' Tests of the audio message repositories (SLU_REPO_CONFIG / ZAC_REPO_CONFIG opened from WAV_CONFIG,
' REPO_SYNC, ffmpeg, the Shell.Application stand-in), the choice of a message and the SD card copy.
<TestFixture>
Public Class RepoTests

    Private iniBackup As String
    Private work As DirectoryInfo
    Private uiError As Exception

    <SetUp>
    Public Sub NewProject()
        Ui.Reset()
        uiError = Nothing
        iniBackup = If(File.Exists(HW_CFGFILE), File.ReadAllText(HW_CFGFILE), Nothing)
        work = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "qrepo_" & Guid.NewGuid().ToString("N")))
        Dim i As New info.tINFO
        i.projname = "qrepo_" & Guid.NewGuid().ToString("N")
        i.projauth = "tester"
        i.pwd = encPWD("4321")
        i.projdate = New Date(2024, 5, 6)
        ProjMan.setup_project(i)
    End Sub

    <TearDown>
    Public Sub RemoveProject()
        Ui.Reset()
        projectDIR.Delete(True)
        work.Delete(True)
        If iniBackup Is Nothing Then File.Delete(HW_CFGFILE) Else File.WriteAllText(HW_CFGFILE, iniBackup)
    End Sub

#Region "helpers"
    ''' <summary>A mono PCM RIFF file of the given rate and bits, seconds long.</summary>
    Private Function make_wav(ByVal name As String, ByVal rate As Integer, ByVal bits As Integer, ByVal seconds As Double) As String
        Dim f As String = Path.Combine(work.FullName, name)
        Dim bytesPerSample As Integer = bits \ 8
        Dim data(CInt(rate * seconds) * bytesPerSample - 1) As Byte
        For n As Integer = 0 To data.Length - 1 Step bytesPerSample
            Dim v As Double = Math.Sin(2 * Math.PI * 440 * (n \ bytesPerSample) / rate)
            If bits = 8 Then data(n) = CByte(128 + 100 * v) Else BitConverter.GetBytes(CShort(8000 * v)).CopyTo(data, n)
        Next
        Using w As New BinaryWriter(File.Create(f))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + data.Length) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(rate) : w.Write(rate * bytesPerSample)
            w.Write(CShort(bytesPerSample)) : w.Write(CShort(bits))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(data.Length) : w.Write(data)
        End Using
        Return f
    End Function

    ''' <summary>
    ''' Runs act from the dialog's own message loop (what act opens is answered by Ui's timer). An
    ''' exception closes the dialog and is thrown again by check_ui, so that it fails the test
    ''' instead of ending the test run.
    ''' </summary>
    Private Sub Later(ByVal f As Form, ByVal act As Action)
        f.BeginInvoke(Sub()
                          Try
                              act()
                          Catch ex As Exception
                              If uiError Is Nothing Then uiError = ex
                              f.Close()
                          End Try
                      End Sub)
    End Sub

    Private Sub check_ui()
        If uiError IsNot Nothing Then Throw New Exception("in a dialog: " & uiError.Message, uiError)
    End Sub

    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True).First(), T)
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal name As String)
        Ctl(Of Button)(f, name).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the next add: the file dialog gets the file typed in its name box and Open, the
    ''' name asked by InputBox gets name and OK.
    ''' </summary>
    Private Shared Sub answer_add(ByVal file As String, ByVal name As String)
        Ui.WhenShown(GetType(CommonDialog).GetNestedType("DialogForm", Reflection.BindingFlags.NonPublic),
                     Sub(d)
                         Dim box As ComboBox = all_controls(d).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                         box.Text = file
                         d.BeginInvoke(Sub() CType(d.AcceptButton, Button).PerformClick())
                     End Sub)
        Ui.WhenShown(Of Form)(Sub(ib)
                                  all_controls(ib).OfType(Of TextBox).First().Text = name
                                  ib.BeginInvoke(Sub() CType(ib.AcceptButton, Button).PerformClick())
                              End Sub)
    End Sub

    Private Shared Function all_controls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(all_controls(x)))
    End Function

    ''' <summary>
    ''' Opens the message choice of a ZAC (zone) editor as the program does, runs edit on the
    ''' repository editor that its EDIT_REPO opens, then chooses pick (if any) and gives back the
    ''' choice and the items the list showed.
    ''' </summary>
    Private Function choose_zac_message(ByVal edit As Action(Of Form), ByVal pick As String, ByRef listed As String()) As String
        Dim items As String() = Nothing
        Ui.WhenShown(Of WAV_CONFIG)(Sub(w) Later(w,
            Sub()
                Ui.WhenShown(Of ZAC_REPO_CONFIG)(Sub(r) Later(r, Sub() edit(r)))
                Click(w, "EDIT_REPO")
                Dim lst As ListBox = Ctl(Of ListBox)(w, "WAV_LIST")
                items = lst.Items.Cast(Of String).OrderBy(Function(s) s).ToArray()
                If pick Is Nothing OrElse Not lst.Items.Contains(pick) Then
                    Click(w, "CANC_BUT")
                Else
                    lst.SelectedItem = pick
                    Click(w, "OK_BUT")
                End If
            End Sub))
        Dim chosen As String = New ZACCFG_CTL().getWavINFO("")
        check_ui()
        listed = items
        Return chosen
    End Function

    Private Function zac_repo() As sd.tREPO
        Return ProjMan.get_repo(RepoType.ZAC_REPO)
    End Function

    Private Function repo_file(ByVal name As String) As FileInfo
        Return New FileInfo(Path.Combine(repoSLUInfo.FullName, name))
    End Function
#End Region

    ''' <summary>
    ''' Jobs 20 and 21: a 16-bit file (converted by ffmpeg) and a file already in the device's format,
    ''' added to the ZAC repository from a zone's message choice, get ids 000 and 001, are copied
    ''' as NNN.zac in the device's format, stay in the project's repository after OK, and the
    ''' choice lists them and returns the one picked.
    ''' </summary>
    <Test, Timeout(60000)>
    Public Sub AddedZacMessagesAreSyncedListedAndChosen()
        Ui.AnswerBoxes(DialogResult.OK) ' the empty repository's notice
        Dim wavA As String = make_wav("uno.wav", 16000, 16, 1.5)
        Dim wavB As String = make_wav("due.wav", 32000, 8, 0.5)
        Dim listed As String() = Nothing
        Dim chosen As String = choose_zac_message(
            Sub(r)
                answer_add(wavA, "uno")
                Click(r, "ADD_FILE_BUT")
                answer_add(wavB, "due")
                Click(r, "ADD_FILE_BUT")
                Click(r, "OK_BUT")
            End Sub, "due", listed)

        Assert.AreEqual("due", chosen)
        CollectionAssert.AreEqual({"due", "uno"}, listed)
        Assert.AreEqual("000", zac_repo().seek_id_by_mnemokey("uno"))
        Assert.AreEqual("001", zac_repo().seek_id_by_mnemokey("due"))
        For Each f As String In {"000.zac", "001.zac"}
            Dim fmt As Strutture.WaveFormat = Nothing
            fmt.get_wave_params(repo_file(f))
            Assert.IsTrue(fmt.validate(WAVETYPE.ACUSTIC), f)
        Next
        CollectionAssert.AreEqual(File.ReadAllBytes(wavB), File.ReadAllBytes(repo_file("001.zac").FullName))
        Assert.IsTrue(repo_file("msg_zac.conf").Exists)
    End Sub

    ''' <summary>
    ''' The SLU repository, from a key's message choice: the added file gets its length (whole
    ''' seconds, from the WAV header through Shell.Application) in the repository entry, and the
    ''' choice reports it.
    ''' </summary>
    <Test, Timeout(60000)>
    Public Sub AddedSluMessageKeepsItsLength()
        Ui.AnswerBoxes(DialogResult.OK)
        Dim wav As String = make_wav("tre.wav", 32000, 8, 3.5)
        Dim len As Integer
        Ui.WhenShown(Of WAV_CONFIG)(Sub(w) Later(w,
            Sub()
                Ui.WhenShown(Of SLU_REPO_CONFIG)(Sub(r) Later(r,
                    Sub()
                        answer_add(wav, "tre")
                        Click(r, "ADD_FILE_BUT")
                        Click(r, "OK_BUT")
                    End Sub))
                Click(w, "EDIT_REPO")
                Ctl(Of ListBox)(w, "WAV_LIST").SelectedItem = "tre"
                len = CType(w, WAV_CONFIG).selaudioLen
                Click(w, If(len = 0, "CANC_BUT", "OK_BUT"))
            End Sub))
        Dim k As New kbd.tKey
        k.type = KeyType.MESSAGE_KEY
        k.exPACK.init_pack(PackType.SOUND_PACKET, False)
        Dim chosen As String = New KEY_CONFIG(k).getWavINFO("")
        check_ui()

        Assert.AreEqual("tre", chosen)
        Assert.AreEqual(3, len)
        Dim r2 As sd.tREPO = ProjMan.get_repo(RepoType.SLU_REPO)
        Assert.AreEqual(3, CInt(r2.FileTABLE2("tre")))
        CollectionAssert.AreEqual(File.ReadAllBytes(wav), File.ReadAllBytes(repo_file("000.slu").FullName))
    End Sub

    ''' <summary>
    ''' Remove: a message a key uses is refused with its user named; an unused one goes from the
    ''' project's repository and its file from the repository folder.
    ''' </summary>
    <Test, Timeout(60000)>
    Public Sub OnlyUnusedMessagesAreRemoved()
        Dim r As sd.tREPO = zac_repo()
        r.add("uno", "0")
        r.add("due", "1")
        ProjMan.update_repo(r, RepoType.ZAC_REPO)
        File.WriteAllBytes(repo_file("000.zac").FullName, File.ReadAllBytes(make_wav("a.wav", 32000, 8, 0.1)))
        File.WriteAllBytes(repo_file("001.zac").FullName, File.ReadAllBytes(make_wav("b.wav", 32000, 8, 0.1)))
        Dim kb As New kbd.tKBD(KbdType.KBD6)
        kb.uniqueID = 1005
        kb.bus = "0"
        kb.id = "5"
        kb.name = "Portineria"
        Dim key As New kbd.tKey
        key.type = KeyType.MESSAGE_KEY
        key.exPACK.init_pack(PackType.SOUND_PACKET, False)
        Dim snd As exec_pack.soundPak = key.exPACK.payload
        snd.seq(0).type = AudioType.msg_BEST
        snd.seq(0).info = "uno"
        key.exPACK.payload = snd
        kb.set_key(0, key)
        ProjMan.update_kbd_proj(kb)

        Ui.AnswerBoxes(DialogResult.Yes)
        Dim listed As String() = Nothing
        choose_zac_message(
            Sub(f)
                Dim lst As ListBox = Ctl(Of ListBox)(f, "FILE_LIST")
                lst.SelectedItem = "uno"
                Click(f, "DEL_FILE_BUT")
                lst.SelectedItem = "due"
                Click(f, "DEL_FILE_BUT")
                Click(f, "OK_BUT")
            End Sub, Nothing, listed)

        StringAssert.Contains("Portineria", Ui.boxes(0))
        CollectionAssert.AreEqual({"uno"}, listed)
        CollectionAssert.AreEqual({"uno"}, zac_repo().list_of_mnemokeys)
        Assert.IsTrue(repo_file("000.zac").Exists)
        Assert.IsFalse(repo_file("001.zac").Exists)
    End Sub

    ''' <summary>
    ''' Cancel leaves no entry nor file of what was added; a file added afterwards takes the freed
    ''' id, and a message added and removed before OK leaves no file while the others keep theirs.
    ''' </summary>
    <Test, Timeout(60000)>
    Public Sub CancelledAndRemovedMessagesLeaveNoFile()
        Ui.AnswerBoxes(DialogResult.Yes)
        Dim wavA As String = make_wav("uno.wav", 32000, 8, 0.5)
        Dim wavB As String = make_wav("due.wav", 32000, 8, 0.25)
        Dim listed As String() = Nothing
        choose_zac_message(
            Sub(r)
                answer_add(wavA, "uno")
                Click(r, "ADD_FILE_BUT")
                Click(r, "CANC_BUT")
            End Sub, Nothing, listed)
        CollectionAssert.IsEmpty(listed)
        CollectionAssert.IsEmpty(zac_repo().list_of_mnemokeys)
        Assert.IsFalse(repo_file("000.zac").Exists)

        choose_zac_message(
            Sub(r)
                answer_add(wavB, "due")
                Click(r, "ADD_FILE_BUT")
                answer_add(wavA, "tre")
                Click(r, "ADD_FILE_BUT")
                Ctl(Of ListBox)(r, "FILE_LIST").SelectedItem = "tre"
                Click(r, "DEL_FILE_BUT")
                Click(r, "OK_BUT")
            End Sub, Nothing, listed)
        Assert.AreEqual("000", zac_repo().seek_id_by_mnemokey("due"))
        CollectionAssert.AreEqual({"due"}, zac_repo().list_of_mnemokeys)
        CollectionAssert.AreEqual(File.ReadAllBytes(wavB), File.ReadAllBytes(repo_file("000.zac").FullName))
        Assert.IsFalse(repo_file("001.zac").Exists)
        Assert.IsTrue(repo_file("msg_zac.conf").Exists)
    End Sub

    ''' <summary>
    ''' Job 34: SD_MAN copies the project folder onto the drive it is given. (No drive that Mono
    ''' reports as removable exists here, and the erase step wipes the whole drive, so the copy is
    ''' run on a prepared folder.)
    ''' </summary>
    <Test, Timeout(60000)>
    Public Sub SdCardGetsTheProjectFolder()
        File.WriteAllText(repo_file("000.zac").FullName, "x")
        Dim card As DirectoryInfo = work.CreateSubdirectory("card")
        Ui.AnswerBoxes(DialogResult.OK)
        Dim sdm As New SD_MAN
        sdm.create_sd(card)

        Assert.IsTrue(File.Exists(Path.Combine(card.FullName, projectFILE.Name)))
        Assert.AreEqual("x", File.ReadAllText(Path.Combine(card.FullName, "repo", "000.zac")))
        Assert.IsTrue(sdm.IsDisposed)
        Assert.AreEqual({GetMess(280)}, Ui.boxes.ToArray)
    End Sub

End Class
