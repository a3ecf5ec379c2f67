' Edits two GPI input configurations, numbered 0 and 1, on a panel whose controls for input n are
' found by name: EN_GPI_n, GPI_n_TRIG, GPI_n_MODE and GPI_n_BRW. set_GPI stores both
' configurations and fills the panel, and getGPI copies the panel state back before returning one.
' The check box, the button and an icon double click open the GPI_CONFIG dialog, whose OK result
' replaces the stored configuration. update_panel then resyncs the controls from the stored
' values.
Imports BEST_LIB
Imports BEST_LIB.BEST_H
Imports System.Windows.Forms
Imports BEST_LIB.Strutture
Public Class GPI_PAN
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every method maps ID 0 to meGPI0 and any other ID to meGPI1.
    ''' </summary>
    Private meGPI0 As gpiconf
    Private meGPI1 As gpiconf
    ''' <summary>
    ''' Created anew by each setCONFIG call and disposed when it closes.
    ''' </summary>
    Private myCFGGPI As GPI_CONFIG


#Region "EVENTI"
    ''' <summary>
    ''' Raised only from GPI_0_BRW_Click, before the dialog for input 0 opens.
    ''' </summary>
    Event save_sender()
#End Region

#Region "GPI"

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub
    Public Sub set_GPI(ByVal cfgGPI0 As gpiconf, ByVal cfgGPI1 As gpiconf)
        meGPI0 = cfgGPI0
        meGPI1 = cfgGPI1
        update_panel(0)
        update_panel(1)
    End Sub
    Public Function getGPI(ByVal gpiID As Integer) As gpiconf
        ' Reads the controls first, so edits made directly in the combo boxes are returned.
        save_state(gpiID)
        If gpiID = 0 Then
            Return meGPI0
        Else
            Return meGPI1
        End If
    End Function

    Public Sub save_state(ByVal gpiID As Integer)
        Dim E_GPI As CheckBox
        Dim MODE_GPI As ComboBox
        Dim TRIG_GPI As ComboBox
        Dim d As gpiconf : d = Nothing
        If gpiID = 0 Then d = meGPI0 Else d = meGPI1
        MODE_GPI = PAN_GPI.Controls(String.Format("GPI_{0}_MODE", gpiID))
        TRIG_GPI = PAN_GPI.Controls(String.Format("GPI_{0}_TRIG", gpiID))
        E_GPI = PAN_GPI.Controls(String.Format("EN_GPI_{0}", gpiID))

        If E_GPI.Checked = True Then d.ENABLE = GPIEN.GPI_ON Else d.ENABLE = GPIEN.GPI_OFF
        ' An unselected combo box gives -1, which is stored as is.
        d.MODE = MODE_GPI.SelectedIndex
        d.TRIGGER = TRIG_GPI.SelectedIndex

        If gpiID = 0 Then
            meGPI0 = d
        Else
            meGPI1 = d
        End If
    End Sub


    Private Sub GPI_0_BRW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPI_0_BRW.Click
        RaiseEvent save_sender()
        setCONFIG(0)
        update_panel(0)
    End Sub

    Private Sub GPI_1_BRW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPI_1_BRW.Click
        setCONFIG(1)
        update_panel(1)
    End Sub

    Public Function setCONFIG(ByVal gpiID As Integer) As DialogResult
        Dim cfg_temp As gpiconf
        If gpiID = 0 Then cfg_temp = meGPI0 Else cfg_temp = meGPI1


        myCFGGPI = New GPI_CONFIG(cfg_temp, False, 0)
        myCFGGPI.ShowDialog()
        ' Only an OK result changes the stored configuration.
        setCONFIG = myCFGGPI.DialogResult
        If setCONFIG = Windows.Forms.DialogResult.OK Then
            ' Only a difference between the old and new configuration updates the save button.
            If Not Object.Equals(cfg_temp, myCFGGPI.getGPI()) Then
                Globals.ObjManager.update_save_button()
            End If
            cfg_temp = myCFGGPI.getGPI()
            ' Confirming the dialog always leaves the input enabled.
            cfg_temp.ENABLE = GPIEN.GPI_ON
            If gpiID = 0 Then
                meGPI0 = cfg_temp
            Else
                meGPI1 = cfg_temp
            End If
        End If
        myCFGGPI.Dispose()
    End Function

    Public Sub update_panel(ByVal gpiID As Integer)
        Dim PARA() As String
        Dim ID As String = ""
        Dim gpiCFG As gpiconf
        If gpiID = 0 Then
            gpiCFG = meGPI0
        Else
            gpiCFG = meGPI1
        End If
        ReDim PARA(2)
        PARA(0) = "TRIG"
        PARA(1) = "MODE"
        PARA(2) = "BRW"
        ' Trigger, mode and button are enabled only when the input is on. TRIGGER and MODE must be
        ' valid item indexes or -1, or setting SelectedIndex throws.
        ID = "" : ID = String.Format("EN_GPI_{0}", gpiID) : CType(PAN_GPI.Controls(ID), CheckBox).Checked = (gpiCFG.ENABLE = GPIEN.GPI_ON)
        ID = String.Format("GPI_{0}_TRIG", gpiID) : PAN_GPI.Controls(ID).Enabled = (gpiCFG.ENABLE = GPIEN.GPI_ON) : CType(PAN_GPI.Controls(ID), ComboBox).SelectedIndex = CInt(gpiCFG.TRIGGER)
        ID = String.Format("GPI_{0}_MODE", gpiID) : PAN_GPI.Controls(ID).Enabled = (gpiCFG.ENABLE = GPIEN.GPI_ON) : CType(PAN_GPI.Controls(ID), ComboBox).SelectedIndex = CInt(gpiCFG.MODE)
        ID = String.Format("GPI_{0}_BRW", gpiID) : PAN_GPI.Controls(ID).Enabled = (gpiCFG.ENABLE = GPIEN.GPI_ON)
    End Sub

    Private Sub EN_GPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EN_GPI_0.Click, EN_GPI_1.Click
        Dim targetID As String
        Dim cfg_temp As gpiconf

        ' The ID is the last underscore-separated part of the sender name, for example EN_GPI_1
        ' gives 1.
        targetID = CInt(sender.Name.ToString.Split("_").Last)
        If targetID = 0 Then
            cfg_temp = meGPI0
        Else
            cfg_temp = meGPI1
        End If

        ' Checked is the state after the click. If the dialog is cancelled, ENABLE keeps its old
        ' value, and update_panel then unchecks the box again when that value was off.
        If CType(sender, CheckBox).Checked Then
            If targetID = 0 Then GPI_0_BRW_Click(Nothing, Nothing)
            If targetID = 1 Then GPI_1_BRW_Click(Nothing, Nothing)
        Else
            cfg_temp.ENABLE = GPIEN.GPI_OFF
            If targetID = 0 Then meGPI0 = cfg_temp Else meGPI1 = cfg_temp
        End If
        update_panel(targetID)
    End Sub

#End Region

    Private Sub GPI_0_ICO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPI_0_ICO.DoubleClick
        If Not EN_GPI_0.Checked Then
            ' update_panel in the button handler later resets the box to the stored ENABLE.
            EN_GPI_0.Checked = True
        End If
        GPI_0_BRW_Click(Nothing, Nothing)
    End Sub

    Private Sub GPI_1_ICO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPI_1_ICO.DoubleClick
        If Not EN_GPI_1.Checked Then
            EN_GPI_1.Checked = True
        End If
        GPI_1_BRW_Click(Nothing, Nothing)
    End Sub

End Class
