' STAND-IN: replaces the Windows shell COM object "Shell.Application", which the repository editors
' ask for the length of an audio file (CreateObject("Shell.Application"), NameSpace(folder),
' ParseName(file), GetDetailsOf(item, 27)). There is no COM here: Microsoft.VisualBasic's
' CreateObject finds this class of the program by its ProgId. Only the members called are here;
' detail 27 (length) is worked out from the WAV header of the file: size of the data chunk / byte
' rate, whole seconds, as "hh:mm:ss". Any other detail, or a file that is not RIFF WAVE, gives "".
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Shell.Application")>
Public Class ShellApplication

    Public Function [NameSpace](ByVal dir As Object) As Folder
        Return New Folder(CStr(dir))
    End Function

    Public Class Folder

        Private dirPath As String

        Public Sub New(ByVal dir As String)
            dirPath = dir
        End Sub

        Public Function ParseName(ByVal name As String) As FileInfo
            Return New FileInfo(Path.Combine(dirPath, name))
        End Function

        Public Function GetDetailsOf(ByVal item As FileInfo, ByVal column As Integer) As String
            If column <> 27 Then Return ""
            Dim byteRate, dataLen As Long
            Using rd As New BinaryReader(item.OpenRead())
                If rd.BaseStream.Length < 12 OrElse Text.Encoding.ASCII.GetString(rd.ReadBytes(4)) <> "RIFF" Then Return ""
                rd.ReadUInt32()
                If Text.Encoding.ASCII.GetString(rd.ReadBytes(4)) <> "WAVE" Then Return ""
                ' chunk: id, size, data (padded to an even length)
                Do While rd.BaseStream.Position + 8 <= rd.BaseStream.Length
                    Dim id As String = Text.Encoding.ASCII.GetString(rd.ReadBytes(4))
                    Dim size As Long = rd.ReadUInt32()
                    Dim nextChunk As Long = rd.BaseStream.Position + size + (size And 1)
                    If id = "fmt " Then
                        rd.ReadBytes(8)
                        byteRate = rd.ReadUInt32()
                    ElseIf id = "data" Then
                        dataLen = size
                    End If
                    rd.BaseStream.Position = nextChunk
                Loop
            End Using
            If byteRate = 0 Then Return ""
            Return TimeSpan.FromSeconds(dataLen \ byteRate).ToString("hh\:mm\:ss")
        End Function

    End Class

End Class
