' Lists the removable drives that are ready in a combo box. After the user confirms, it deletes
' every file on the chosen drive and copies the projectDIR tree onto it. The drive is taken from
' the combo text, not from drvInf. The total size of projectDIR is checked against the drive's
' free space before copying, and the form closes itself once copying ends, whether or not it
' failed.
Imports BEST_LIB.Funzioni
Imports System.IO

Public Class SD_MAN

    ''' <summary>
    ''' Filled in the same order as DRV_COMBO items, so index i in both refers to the same drive.
    ''' </summary>
    Dim drvInf As List(Of DriveInfo)
    Dim sdSluRepo, sdZacRepo As DirectoryInfo

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        populate_list()

    End Sub

    ''' <summary>
    ''' Called from the constructor; a drive that is removable but not ready, such as an empty card
    ''' reader, is left out.
    ''' </summary>
    Sub populate_list()
        DRV_COMBO.Items.Clear()
        drvInf = New List(Of DriveInfo)
        For Each drv As DriveInfo In My.Computer.FileSystem.Drives
            If drv.DriveType = DriveType.Removable AndAlso drv.IsReady = True Then
                DRV_COMBO.Items.Add(drv.Name & " - " & drv.VolumeLabel)
                drvInf.Add(drv)
            End If
        Next
    End Sub

    Private Sub CREATE_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CREATE_BUT.Click
        If DRV_COMBO.SelectedIndex >= 0 Then

            'Check free space before start copy
            Dim st As String = DRV_COMBO.SelectedItem.ToString()
            ' Item text has the form "Name - Label", so "E:\ - CARD" splits to "E:\", the drive
            ' root, because the drive name holds no hyphen.
            Dim dirdest As String = st.Split(New [Char]() {"-"c}).First().Trim()
            Dim SdDir As New IO.DirectoryInfo(dirdest)
            Me.Cursor = Cursors.WaitCursor
            Dim sdInfo As New DriveInfo(SdDir.FullName)
            If MsgBox(GetMess(208), MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Dim filelist As New List(Of FileInfo)
                ' Only files are deleted here; the folders on the drive remain.
                For Each fil As FileInfo In sdInfo.RootDirectory.GetFiles("*.*", SearchOption.AllDirectories)
                    fil.Delete()
                Next
                Dim size As Long = 0
                For Each fil As FileInfo In projectDIR.GetFiles("*.*", SearchOption.AllDirectories)
                    size += fil.Length
                Next
                ' Both sides are in bytes and the test is strict: 3,000 bytes of project files
                ' need more than 3,000 bytes free.
                If size < sdInfo.AvailableFreeSpace Then
                    CREATE_BUT.Text = GetMess(306)
                    CREATE_BUT.Enabled = False
                    create_sd(SdDir)
                Else
                    Me.Cursor = Cursors.Default
                    MsgBox(String.Format(GetMess(278), FormatBytes(size)), MsgBoxStyle.Critical)
                End If
            Else
                Me.Cursor = Cursors.Default
            End If

        End If
    End Sub

    Sub create_sd(ByVal dest As DirectoryInfo)
        Me.Cursor = Cursors.WaitCursor
        Try
            copy_dir(projectDIR, dest, New List(Of String))
        Catch ex As Exception
            MsgBox(GetMess(238), MsgBoxStyle.Critical)
        Finally
            ' The closing message and Dispose are in Finally, so the form closes after a failed
            ' copy as well as after a successful one.
            MsgBox(GetMess(280), MsgBoxStyle.Information)
            Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DRV_COMBO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DRV_COMBO.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, which keeps the button disabled.
        If DRV_COMBO.SelectedIndex >= 0 Then
            CREATE_BUT.Enabled = True
        Else
            CREATE_BUT.Enabled = False
        End If
    End Sub

End Class
