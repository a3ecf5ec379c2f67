' A dialog for editing a ZacSettings object, where a negative value in any of its five fields
' means "use the project default". Each field has a spin box paired with a checkbox named the same
' but with a DEF_ prefix. update_window loads the object into the controls. CheckedChanged keeps
' each spin box disabled and filled with the project default while its checkbox is ticked.
' OK_BUT_Click stores the values back, writes them to the hardware config file and sets the dialog
' result.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO

Imports BEST_LIB
Imports BEST_LIB.zac.ZacSettings
Imports System.Linq

Public Class DefaultZac
    ''' <summary>
    ''' The settings being edited, kept from construction and returned by getSettings.
    ''' </summary>
    Private meZacDef As BEST_LIB.zac.ZacSettings

    Public Sub New(cfgZacDef As BEST_LIB.zac.ZacSettings, ByVal isProjectGlobal As Boolean)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        meZacDef = cfgZacDef
        ' In project-global mode the default checkboxes are hidden, so the user cannot change
        ' which fields follow the defaults.
        If isProjectGlobal Then
            For Each ncb As CheckBox In Me.Controls.OfType(Of CheckBox)()
                ncb.Visible = False
            Next
        End If
        ' Runs only after meZacDef is assigned, because it reads every field from it.
        update_window()
    End Sub

    Sub update_window()

        ' Ticking the checkbox raises CheckedChanged, which disables the spin box and loads the
        ' project default into it.
        If meZacDef.delta_v < 0 Then
            DEF_DELTA_V.Checked = True
        Else
            DELTA_V.Value = meZacDef.delta_v
        End If
        If meZacDef.delta_load < 0 Then
            DEF_DELTA_LOAD.Checked = True
        Else
            DELTA_LOAD.Value = meZacDef.delta_load
        End If
        If meZacDef.line_fail_threshold < 0 Then
            DEF_LINE_FAIL_THRESHOLD.Checked = True
        Else
            LINE_FAIL_THRESHOLD.Value = meZacDef.line_fail_threshold
        End If
        If meZacDef.line_test_window < 0 Then
            DEF_LINE_TEST_WINDOW.Checked = True
        Else
            LINE_TEST_WINDOW.Value = meZacDef.line_test_window
        End If
        If meZacDef.line_v < 0 Then
            DEF_LINE_V.Checked = True
        Else
            LINE_V.Value = meZacDef.line_v
        End If
    End Sub

    Private Sub OK_BUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_BUT.Click

        If DEF_DELTA_LOAD.Checked = True Then
            meZacDef.delta_load = -1
        Else
            meZacDef.delta_load = DELTA_LOAD.Value
        End If
        If DEF_DELTA_V.Checked = True Then
            meZacDef.delta_v = -1
        Else
            meZacDef.delta_v = DELTA_V.Value
        End If
        If DEF_LINE_FAIL_THRESHOLD.Checked = True Then
            meZacDef.line_fail_threshold = -1
        Else
            ' Values above 10 cancel the dialog, but delta_load and delta_v have already been
            ' stored by this point.
            If LINE_FAIL_THRESHOLD.Value > 10 Then
                MessageBox.Show("Value must be <= 10.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Exit Sub
            End If
            meZacDef.line_fail_threshold = LINE_FAIL_THRESHOLD.Value
        End If
        If DEF_LINE_TEST_WINDOW.Checked = True Then
            meZacDef.line_test_window = -1
        Else
            If LINE_TEST_WINDOW.Value > 10 Then
                MessageBox.Show("Value must be <= 10.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Exit Sub
            End If
            meZacDef.line_test_window = LINE_TEST_WINDOW.Value
        End If
        If DEF_LINE_V.Checked = True Then
            meZacDef.line_v = -1
        Else
            meZacDef.line_v = LINE_V.Value
        End If

        ' The file gets the spin box values rather than -1, so a field left on default writes the
        ' default that CheckedChanged loaded.
        Using writer As TextWriter = File.CreateText(BEST_H.HW_CFGFILE)
            writer.WriteLine("[HW_CFG]")
            writer.WriteLine("Ok_consecutivi = " & LINE_TEST_WINDOW.Value)
            writer.WriteLine("Errori_consecutivi = " & LINE_FAIL_THRESHOLD.Value)
            writer.WriteLine("Tensione_linea = " & LINE_V.Value)
            writer.WriteLine("Delta_max = " & DELTA_V.Value)
            writer.WriteLine("Delta_carico = " & DELTA_LOAD.Value)
            writer.WriteLine("")
            writer.Flush()
            writer.Close()
        End Using
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Globals.ObjManager.update_save_button()
    End Sub

    Private Sub CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DEF_DELTA_LOAD.CheckedChanged, DEF_DELTA_V.CheckedChanged, DEF_LINE_FAIL_THRESHOLD.CheckedChanged, DEF_LINE_TEST_WINDOW.CheckedChanged, DEF_LINE_V.CheckedChanged
        ' Drops the four-character prefix to find the paired spin box, for example DEF_LINE_V
        ' gives LINE_V.
        Dim cbox_name As String = sender.name.ToString.Substring(4)
        DirectCast(Me.Controls.Item(cbox_name), NumericUpDown).Enabled = Not DirectCast(sender, CheckBox).Checked
        Dim default_zac_sett As BEST_LIB.zac.ZacSettings = Funzioni.ProjMan.default_zac_settings
        If DirectCast(sender, CheckBox).Checked Then
            ' get_by_name is given the spin box name, so each control name must match a settings
            ' name.
            DirectCast(Me.Controls.Item(cbox_name), NumericUpDown).Value = default_zac_sett.get_by_name(cbox_name)
        End If
    End Sub

    ''' <summary>
    ''' Read by the caller after the dialog closes.
    ''' </summary>
    Public Function getSettings() As BEST_LIB.zac.ZacSettings
        Return meZacDef
    End Function
End Class
