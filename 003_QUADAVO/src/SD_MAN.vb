' Prepares a removable drive with a copy of the project folder. populate_list fills the combo with
' ready removable drives, shown as "Name - VolumeLabel". Create needs a selected drive and a Yes
' to the warning. It then deletes every file and folder on that drive, totals the size of
' Funzioni.projectDIR, and copies only if that total is below the drive's free space. Because the
' wipe runs before the size check, a drive that is too small is left empty. create_sd does the
' copy and then closes the form.
#Region " Imports "
Option Explicit On
Option Strict On
Imports BEST_LIB
#End Region

Public Class SD_MAN

#Region " Properties "
    Dim drvInf As List(Of IO.DriveInfo)
    Dim sdSluRepo As IO.DirectoryInfo
    Dim sdZacRepo As IO.DirectoryInfo

#End Region

#Region " Costruttore/Distruttore/Load "

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        populate_list()

    End Sub
#End Region

#Region " Metodi "

    Public Sub populate_list()
        DRV_COMBO.Items.Clear()
        drvInf = New List(Of IO.DriveInfo)
        For Each drvNfo As IO.DriveInfo In My.Computer.FileSystem.Drives
            ' Drives that are not ready are skipped, because reading VolumeLabel on them would
            ' fail.
            If drvNfo.DriveType = IO.DriveType.Removable AndAlso drvNfo.IsReady Then
                DRV_COMBO.Items.Add(drvNfo.Name & " - " & drvNfo.VolumeLabel)
                drvInf.Add(drvNfo)
            End If
        Next

    End Sub

#End Region

#Region " Eventi "

    Private Sub CREATE_BUT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CREATE_BUT.Click
        If DRV_COMBO.SelectedIndex >= 0 Then
            ' The drive root is the text before the first hyphen of the combo item, e.g. "E:\ -
            ' DATA" gives "E:\ ".
            Dim dest = New IO.DirectoryInfo(DRV_COMBO.SelectedItem.ToString.Split("-"c).First())
            Me.Cursor = Cursors.WaitCursor
            Dim sd As New IO.DriveInfo(dest.FullName)
            If MsgBox(Funzioni.GetMess(208), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Dim fListToKeep As New List(Of IO.FileInfo)
                '
                For Each fl In sd.RootDirectory.GetFiles("*.*", IO.SearchOption.AllDirectories)
                    fl.Delete()
                Next
                For Each dr In sd.RootDirectory.GetDirectories
                    dr.Delete(True)
                Next
                'dobbiamo sapere quanto spazio serve!!!!
                Dim spazioNec As Long = 0
                For Each fl As IO.FileInfo In Funzioni.projectDIR.GetFiles("*.*", IO.SearchOption.AllDirectories)
                    spazioNec += fl.Length
                Next
                ' The check is strict: a total equal to the free space is refused.
                If spazioNec < sd.AvailableFreeSpace Then        'Se è sufficiente procediamo
                    CREATE_BUT.Text = Funzioni.GetMess(306)
                    CREATE_BUT.Enabled = False
                    create_sd(dest)
                Else
                    'altrimenti non si fa un cazzo!!!
                    Me.Cursor = Cursors.Default
                    MsgBox(String.Format(Funzioni.GetMess(278), Funzioni.FormatBytes(CDbl(spazioNec))), MsgBoxStyle.Critical)

                End If

            Else
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Public Sub create_sd(ByVal dest As IO.DirectoryInfo)
        Me.Cursor = Cursors.WaitCursor
        Try
            Funzioni.copy_dir(Funzioni.projectDIR, dest, New List(Of String))
        Catch ex As Exception
            MsgBox(Funzioni.GetMess(238), MsgBoxStyle.Critical)
        Finally
            ' Finally runs after the error message too, so a failed copy also shows the completion
            ' message and disposes the form.
            MsgBox(Funzioni.GetMess(280), MsgBoxStyle.Information)
            MyBase.Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DRV_COMBO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DRV_COMBO.SelectedIndexChanged
        ' Create is enabled only while a drive is selected.
        If DRV_COMBO.SelectedIndex < 0 Then
            CREATE_BUT.Enabled = False
        Else
            CREATE_BUT.Enabled = True
        End If
    End Sub

#End Region


End Class
