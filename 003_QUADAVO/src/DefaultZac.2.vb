' Edits a ZAC settings object in a dialog, where a negative value stored in a field means "use the
' project default" and a ticked DEF_ checkbox shows that state. The constructor loads the settings
' into the controls through update_window. The OK handler writes the controls back, writes a
' hardware configuration file and sets the dialog result. Callers read the edited object through
' getSettings after the dialog closes.
Imports System.IO
Imports BEST_LIB.Funzioni
Imports BEST_LIB
Public Class DefaultZac

    ''' <summary>
    ''' Settings being edited, read by update_window, written by the OK handler and returned by
    ''' getSettings.
    ''' </summary>
    Dim meZacDef As BEST_LIB.zac.ZacSettings

    Public Sub New(cfgZacDef As BEST_LIB.zac.ZacSettings, isProjectGlobal As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        meZacDef = cfgZacDef

        ' Only checkboxes that are direct children of the form are hidden, so no field can be
        ' switched to its default here.
        If isProjectGlobal Then
            For Each defchk As CheckBox In Me.Controls.OfType(Of CheckBox)()
                defchk.Visible = False
            Next
        End If

        update_window()
    End Sub

    Public Sub update_window()

        ' A ticked checkbox raises CheckedChanged, which disables the numeric control and loads
        ' the default value into it; a field that is zero or above is copied into the control
        ' instead.
        If meZacDef.delta_v < 0 Then
            Me.DEF_DELTA_V.Checked = True
        Else
            Me.DELTA_V.Value = meZacDef.delta_v
        End If

        If meZacDef.delta_load < 0 Then
            Me.DEF_DELTA_LOAD.Checked = True
        Else
            Me.DELTA_LOAD.Value = meZacDef.delta_load
        End If

        If meZacDef.line_fail_threshold < 0 Then
            Me.DEF_LINE_FAIL_THRESHOLD.Checked = True
        Else
            Me.LINE_FAIL_THRESHOLD.Value = meZacDef.line_fail_threshold
        End If

        If meZacDef.line_test_window < 0 Then
            Me.DEF_LINE_TEST_WINDOW.Checked = True
        Else
            Me.LINE_TEST_WINDOW.Value = meZacDef.line_test_window
        End If

        If meZacDef.line_v < 0 Then
            Me.DEF_LINE_V.Checked = True
        Else
            Me.LINE_V.Value = meZacDef.line_v
        End If

    End Sub

    Private Sub OK_BUT_Click(sender As Object, e As EventArgs) Handles OK_BUT.Click

        If Me.DEF_DELTA_LOAD.Checked Then
            ' -1 is stored so update_window ticks the default checkbox again the next time the
            ' dialog opens.
            meZacDef.delta_load = -1
        Else
            meZacDef.delta_load = Me.DELTA_LOAD.Value
        End If

        If Me.DEF_DELTA_V.Checked Then
            meZacDef.delta_v = -1
        Else
            meZacDef.delta_v = Me.DELTA_V.Value
        End If

        If Me.DEF_LINE_FAIL_THRESHOLD.Checked Then
            meZacDef.line_fail_threshold = -1
        Else
            ' When this check fails, the fields assigned above are already stored in meZacDef, and
            ' the dialog closes as cancelled without writing the file.
            If Me.LINE_FAIL_THRESHOLD.Value > 10 Then
                MessageBox.Show("Value must be <= 10.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.DialogResult = DialogResult.Cancel
                Exit Sub
            Else
                meZacDef.line_fail_threshold = Me.LINE_FAIL_THRESHOLD.Value
            End If
        End If

        If Me.DEF_LINE_TEST_WINDOW.Checked Then
            meZacDef.line_test_window = -1
        Else
            If Me.LINE_TEST_WINDOW.Value > 10 Then
                MessageBox.Show("Value must be <= 10.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.DialogResult = DialogResult.Cancel
                Exit Sub
            Else
                meZacDef.line_test_window = Me.LINE_TEST_WINDOW.Value
            End If
        End If

        If Me.DEF_LINE_V.Checked Then
            meZacDef.line_v = -1
        Else
            meZacDef.line_v = Me.LINE_V.Value
        End If

        ''LISTA PER BATCH
        Dim a As String
        a = HW_CFGFILE

        ' The file takes the control values even for defaulted fields, which hold the default
        ' loaded by CheckedChanged.
        Using txw As TextWriter = File.CreateText(a)
            txw.WriteLine("[HW_CFG]")
            txw.WriteLine("Ok_consecutivi = " & Me.LINE_TEST_WINDOW.Value)
            txw.WriteLine("Errori_consecutivi = " & Me.LINE_FAIL_THRESHOLD.Value)
            txw.WriteLine("Tensione_linea = " & Me.LINE_V.Value)
            txw.WriteLine("Delta_max = " & Me.DELTA_V.Value)
            txw.WriteLine("Delta_carico = " & Me.DELTA_LOAD.Value)
            txw.WriteLine()
            txw.Flush()
            txw.Close()
        End Using
        Me.DialogResult = Windows.Forms.DialogResult.OK

        ''''''VARIA UPDATE
        ObjManager.update_save_button()
    End Sub

    Private Sub CheckedChanged(sender As Object, e As EventArgs) Handles DEF_LINE_TEST_WINDOW.CheckedChanged, _
        DEF_LINE_FAIL_THRESHOLD.CheckedChanged, DEF_LINE_V.CheckedChanged, DEF_DELTA_V.CheckedChanged, DEF_DELTA_LOAD.CheckedChanged

        ' Strips the four-character "DEF_" prefix to find the paired control, so DEF_LINE_V maps
        ' to LINE_V.
        Dim control = Me.Controls(sender.name.ToString.Substring(4))
        control.Enabled = Not CType(sender, CheckBox).Checked
        Dim zacDef = Funzioni.ProjMan.default_zac_settings()
        If CType(sender, CheckBox).Checked Then
            ' The default is looked up by the control's name, such as "LINE_V".
            CType(control, NumericUpDown).Value = zacDef.get_by_name(control.Name.ToString)
        End If

    End Sub

    Public Function getSettings() As BEST_LIB.zac.ZacSettings
        Return meZacDef
    End Function

End Class
