Imports BEST_LIB
Imports BEST_LIB.Funzioni

''' <summary>
''' Volume and tone panel hosted by the keyboard, MML and ZAC editors. It works like EQ_CFG without
''' OK and Cancel: the host reads the values back through getEQ or the NUM_ boxes.
''' </summary>
Public Class EQ_VOL_CFG
    ''' <summary>
    ''' Index is the slider position, so the length must stay SLIDE_VOL.Maximum + 1. The ends match
    ''' NUM_VOL's range of -32 to 4, so both searches always find a step.
    ''' </summary>
    Dim volVECT() As SByte = {-32, -24, -16, -8, -7, -6, -5, -4, -3, -2, -1, 0, 2, 4}
    Dim toneVECT() As SByte = {-8, -6, -4, -2, 0, 2, 4, 6, 8}

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        VOL_LAB.Text = GetMess(428)
        BASS_LAB.Text = GetMess(429)
        MID_LAB.Text = GetMess(430)
        TREB_LAB.Text = GetMess(431)
    End Sub
    ''' <summary>
    ''' Handlers are called directly because an unchanged value raises no ValueChanged. Values
    ''' outside a box's range throw.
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
            For i As Integer = 0 To 13
                If volVECT(i) >= Me.NUM_VOL.Value Then
                    SLIDE_VOL.Value = i
                    Exit For
                End If
            Next
        ElseIf Me.NUM_VOL.Value < volVECT(SLIDE_VOL.Value) Then
            For i As Integer = 0 To 13
                If volVECT(13 - i) <= Me.NUM_VOL.Value Then
                    SLIDE_VOL.Value = 13 - i
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub TONE_Scroll(sender As System.Object, e As System.EventArgs) Handles SLIDE_BASS.Scroll, SLIDE_TREB.Scroll, SLIDE_MID.Scroll
        ' NUM_X and SLIDE_X must share the suffix after "_", and both must sit in GRP_EQ.
        CType(Me.GRP_EQ.Controls.Item("NUM_" + sender.name.ToString.Split("_")(1)), NumericUpDown).Value = toneVECT(DirectCast(sender, TrackBar).Value)
    End Sub

    Private Sub NUM_TONE_ValueChanged(sender As Object, e As System.EventArgs) Handles NUM_BASS.ValueChanged, NUM_MID.ValueChanged, NUM_TREB.ValueChanged
        ' per controllare la bidirezionalità massimizzo la risoluzione su vettore 
        Dim slide As TrackBar = CType(Me.GRP_EQ.Controls.Item("SLIDE_" + sender.name.ToString.Split("_")(1)), TrackBar)
        If CType(sender, NumericUpDown).Value > toneVECT(slide.Value) Then
            For i As Integer = 0 To 8
                If toneVECT(i) >= CType(sender, NumericUpDown).Value Then
                    slide.Value = i
                    Exit For
                End If
            Next
        ElseIf CType(sender, NumericUpDown).Value < toneVECT(slide.Value) Then
            For i As Integer = 0 To 8
                If toneVECT(8 - i) <= CType(sender, NumericUpDown).Value Then
                    slide.Value = 8 - i
                    Exit For
                End If
            Next
        End If
        ' Setting a slider from code raises no Scroll, so this call snaps the number box to the
        ' chosen step.
        TONE_Scroll(slide, Nothing)
    End Sub

    ''' <summary>
    ''' Returns the values shown now; en is left False.
    ''' </summary>
    Public Function getEQ() As Strutture.audioBUS
        Dim eq As Strutture.audioBUS
        eq.vol = CInt(NUM_VOL.Value)
        eq.bass = CInt(NUM_BASS.Value)
        eq.mid = CInt(NUM_MID.Value)
        eq.treb = CInt(NUM_TREB.Value)
        Return eq
    End Function

End Class
