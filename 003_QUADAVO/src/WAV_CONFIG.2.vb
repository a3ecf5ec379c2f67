' Lets the user pick one audio entry from a repository's mnemonic keys, and optionally edit that
' repository first. The constructor stores the repository and fills the list, or warns when there
' are no keys. Selecting an entry enables OK and looks up selaudioLen. After DialogResult OK the
' caller reads getWAV and selaudioLen, and the edit button runs the matching editor and reloads
' the list.
Imports BEST_LIB.sd
Imports BEST_LIB.BEST_H
Imports BEST_LIB.Funzioni


Public Class WAV_CONFIG


   Private meRepo As New tREPO
   ''' <summary>
   ''' Holds the FileTABLE2 value for the selected key; the selection handler never leaves it at 0.
   ''' </summary>
   Public selaudioLen As Integer

   Sub New(ByVal cfgRepo As tREPO, Optional ByVal selected_wav As String = "")

      ' This call is required by the designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      set_label()

      meRepo = cfgRepo

      ' With no keys the list stays empty; SLUCFG repositories get message 283, all others get
      ' 146.
      If meRepo.list_of_mnemokeys().Count = 0 Then
         If cfgRepo.type = RepoType.SLUCFG Then
            MsgBox(GetMess(283), MsgBoxStyle.Exclamation)
         Else
            MsgBox(GetMess(146), MsgBoxStyle.Exclamation)
         End If
      Else
         populate_list(selected_wav)
      End If

   End Sub

   Sub set_label()
      CANC_BUT.Text = GetMess(25)       'ANNULLA, CANCEL
      EDIT_REPO.Text = GetMess(186)     'Aggiorna il contenuto del Repository
      FILE_SEL_LAB.Text = GetMess(47)   'Selezionare il file audio da inviare
   End Sub

   Sub populate_list(Optional ByVal selected_wav As String = "")

      WAV_LIST.Items.Clear()

      'lista contenutio file repo
      Dim selected_ItemId As Integer = -1
      Dim selected_ItemTxt As String = ""
      For Each audio As String In meRepo.list_of_mnemokeys

         WAV_LIST.Items.Add(audio)

         If audio = selected_wav Then
            ' Only a flag that a match was found; the number is not an index.
            selected_ItemId = 100
            selected_ItemTxt = audio
         End If

      Next

      If selected_ItemId >= 0 Then
         ' FindString selects the first item whose text begins with the matched text, ignoring
         ' case.
         WAV_LIST.SelectedIndex = WAV_LIST.FindString(selected_ItemTxt)
      End If

   End Sub

   Function getWAV() As String
      ' Throws if nothing is selected, so call it only after OK, which needs a selection.
      Return WAV_LIST.SelectedItem.ToString
   End Function


   Private Sub CANC_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANC_BUT.Click
      Me.DialogResult = Windows.Forms.DialogResult.Abort
   End Sub

   Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click
      Me.DialogResult = Windows.Forms.DialogResult.OK
   End Sub

   Private Sub WAV_LIST_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WAV_LIST.SelectedIndexChanged
      OK_BUT.Enabled = WAV_LIST.SelectedIndex >= 0

      selaudioLen = 0
      If WAV_LIST.SelectedIndex >= 0 Then
         'get info
         Dim accChgInfo As Object = meRepo.FileTABLE2(WAV_LIST.Items(WAV_LIST.SelectedIndex))
         ' The stored value must be integer text, so "120" gives 120, and zero or no selection
         ' ends up as 1.
         selaudioLen = Integer.Parse(CStr(accChgInfo))
      End If
      If selaudioLen = 0 Then
         selaudioLen = 1
      End If

   End Sub

   Private Sub EDIT_REPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EDIT_REPO.Click

      ' Only SLUCFG and ZAC repositories open an editor, but the list is reloaded either way and
      ' loses the earlier selection.
      If meRepo.type = RepoType.SLUCFG Then
         show_wave_repo(RepoType.SLUCFG)
      End If

      If meRepo.type = RepoType.ZAC Then
         show_wave_repo(RepoType.ZAC)
      End If

      'update the list
      populate_list()

   End Sub

   Sub show_wave_repo(ByVal repo_type As RepoType)


      Dim theRepo As tREPO = ProjMan.get_repo(repo_type)
      Dim myEdRepo

      If repo_type = RepoType.SLUCFG Then
         myEdRepo = New SLU_REPO_CONFIG(theRepo)
      Else
         myEdRepo = New ZAC_REPO_CONFIG(theRepo)
      End If

      myEdRepo.ShowDialog()

      Dim res As DialogResult = myEdRepo.DialogResult

      If res = Windows.Forms.DialogResult.OK Then
         ' A changed repository enables the save button before it is stored back in ProjMan, and
         ' every file in tmpDIR is then deleted.
         If Not Equals(theRepo, myEdRepo.returnREPO) Then Call ObjManager.update_save_button()
         theRepo = myEdRepo.returnREPO
         ProjMan.update_repo(theRepo, theRepo.type)


         Dim tmpFi As System.IO.FileInfo
         For Each tmpFi In tmpDIR.GetFiles
            tmpFi.Delete()
         Next
         myEdRepo.Dispose()

      ElseIf res = Windows.Forms.DialogResult.Retry Then

         ' Retry stores the edits, saves the project file and reopens the editor through the
         ' recursive call below, until the user leaves with another result.
         theRepo = myEdRepo.returnREPO
         ProjMan.update_repo(theRepo, repo_type)
         ProjMan.save_project(projectFILE.FullName)
         myEdRepo.Dispose()

      Else
         ' Any other result keeps none of the editor's changes.
         myEdRepo.Dispose()
      End If

      If res = Windows.Forms.DialogResult.Retry Then
         Call show_wave_repo(repo_type)
      End If


   End Sub

End Class
