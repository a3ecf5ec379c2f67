''' <summary>
''' Edits volume, bass, mid and treble in a dialog where each value pairs a NumericUpDown with a
''' TrackBar whose position indexes a fixed table of allowed levels. A changed number moves its
''' slider to the nearest index in the direction of the change, and the table value is then written
''' back, so numbers settle on table entries. Callers seed the form with cfgEQ, show it, then read
''' getEQ after OK.
''' </summary>
Public Class EQ_CFG
    ''' <summary>
    ''' Holds volume, bass, mid and treble in that order, all zero until SaveState runs.
    ''' </summary>
    Dim eq(3) As Integer
    ''' <summary>
    ''' Lists the allowed volume levels in ascending order, indexed by SLIDE_VOL positions 0 to 13;
    ''' the search loops rely on that order.
    ''' </summary>
    Dim volVECT() As SByte = {-32, -24, -16, -8, -7, -6, -5, -4, -3, -2, -1, 0, 2, 4}
    Dim toneVECT() As SByte = {-8, -6, -4, -2, 0, 2, 4, 6, 8}

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Calls each handler directly because ValueChanged is not raised when the new value equals the
    ''' old one, so the sliders get synced anyway.
    ''' </summary>
    Public Sub cfgEQ(vol As Integer, bass As Integer, mid As Integer, treb As Integer, text As String)
        NUM_VOL.Value = vol
        Me.NUM_VOL_ValueChanged(Me.NUM_VOL, Nothing)
        NUM_BASS.Value = bass
        Me.NUM_TONE_ValueChanged(Me.NUM_BASS, Nothing)
        NUM_MID.Value = mid
        Me.NUM_TONE_ValueChanged(Me.NUM_MID, Nothing)
        NUM_TREB.Value = treb
        Me.NUM_TONE_ValueChanged(Me.NUM_TREB, Nothing)
        Me.Text = text
    End Sub
    Private Sub VOL_Scroll(sender As System.Object, e As System.EventArgs) Handles SLIDE_VOL.ValueChanged
        NUM_VOL.Value = volVECT(SLIDE_VOL.Value)
    End Sub

    Private Sub NUM_VOL_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUM_VOL.ValueChanged
        ' per controllare la bidirezionalità massimizzo la risoluzione su vettore 
        If Me.NUM_VOL.Value > volVECT(SLIDE_VOL.Value) Then
            ' Rounds up to the first entry not below the number: 3 picks index 13 (4). The
            ' slider's ValueChanged then writes 4 back, and the re-entered handler finds equality
            ' and stops.
            For i As Integer = 0 To 13
                If volVECT(i) >= Me.NUM_VOL.Value Then
                    SLIDE_VOL.Value = i
                    Exit For
                End If
            Next
        ElseIf Me.NUM_VOL.Value < volVECT(SLIDE_VOL.Value) Then
            ' Rounds down by scanning from the top, so -10 stops at index 2 (-16).
            For i As Integer = 0 To 13
                If volVECT(13 - i) <= Me.NUM_VOL.Value Then
                    SLIDE_VOL.Value = 13 - i
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub TONE_Scroll(sender As System.Object, e As System.EventArgs) Handles SLIDE_BASS.Scroll, SLIDE_TREB.Scroll, SLIDE_MID.Scroll
        ' Turns the slider name into its NUM_ partner, such as SLIDE_MID into NUM_MID, looked up
        ' inside GRP_EQ, so both controls must sit there with matching suffixes.
        CType(Me.GRP_EQ.Controls.Item("NUM_" + sender.name.ToString.Split("_")(1)), NumericUpDown).Value = toneVECT(DirectCast(sender, TrackBar).Value)
    End Sub

    ''' <summary>
    ''' Uses the same rounding as volume over toneVECT's nine entries; bass 3 with the slider at
    ''' index 4 moves it to index 6.
    ''' </summary>
    Private Sub NUM_TONE_ValueChanged(sender As Object, e As System.EventArgs) Handles NUM_BASS.ValueChanged, NUM_MID.ValueChanged, NUM_TREB.ValueChanged
        ' per controllare la bidirezionalità massimizzo la risoluzione su vettore 
        If CType(sender, NumericUpDown).Value > toneVECT(CType(Me.GRP_EQ.Controls.Item("SLIDE_" + sender.name.ToString.Split("_")(1)), TrackBar).Value) Then
            For i As Integer = 0 To 8
                If toneVECT(i) >= CType(sender, NumericUpDown).Value Then
                    CType(Me.GRP_EQ.Controls.Item("SLIDE_" + sender.name.ToString.Split("_")(1)), TrackBar).Value = i
                    Exit For
                End If
            Next
        ElseIf CType(sender, NumericUpDown).Value < toneVECT(CType(Me.GRP_EQ.Controls.Item("SLIDE_" + sender.name.ToString.Split("_")(1)), TrackBar).Value) Then
            For i As Integer = 0 To 8
                If toneVECT(8 - i) <= CType(sender, NumericUpDown).Value Then
                    CType(Me.GRP_EQ.Controls.Item("SLIDE_" + sender.name.ToString.Split("_")(1)), TrackBar).Value = 8 - i
                    Exit For
                End If
            Next
        End If
        ' Tone sliders handle only Scroll, which programmatic moves don't raise, so this call
        ' writes the table value, 4 in the example, back into the number.
        TONE_Scroll(Me.GRP_EQ.Controls.Item("SLIDE_" + sender.name.ToString.Split("_")(1)), Nothing)
    End Sub
    Private Sub OK_BUT_Click(sender As System.Object, e As System.EventArgs) Handles OK_BUT.Click
        SaveState()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Public Sub SaveState()
        eq(0) = NUM_VOL.Value
        eq(1) = NUM_BASS.Value
        eq(2) = NUM_MID.Value
        eq(3) = NUM_TREB.Value
    End Sub
    ''' <summary>
    ''' Returns the field's own array, so a later SaveState changes what callers hold.
    ''' </summary>
    Public Function getEQ() As Integer()
        Return eq
    End Function

    ''' <summary>
    ''' Abort leaves eq with whatever it held before.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles CANC_BUT.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub EQ_CFG_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub GRP_EQ_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles GRP_EQ.Paint

    End Sub
End Class
