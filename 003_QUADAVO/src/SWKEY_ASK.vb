' Asks for the data needed to request a software key: a serial number and one of three reception
' modes. It then writes a filled-in request text to the project folder and opens it. The
' constructor shows the shared serialID when set, the text handler enables OK only for a valid
' serial, and the OK handler builds the activation code.
Imports BEST_LIB.Funzioni
Imports BEST_LIB.BEST_H
Public Class SWKEY_ASK

   Sub New()
      ' This call is required by the designer.
      InitializeComponent()

      '*GESTIONE NUMERO DI SERIE GIA DEFINITO O DA INSERIRE
      If Not String.IsNullOrEmpty(serialID) Then

         'call function to ask serial ID
         serialID = ask_serial()

      End If

      ' A known serial is shown read-only, so it can't be changed here.
      If Not String.IsNullOrEmpty(serialID) Then
         SERIAL_ID.Text = serialID
         SERIAL_ID.Enabled = False
      End If

      'Patch 06/03/2012
      'nasconde modalita' di ricezione zac
      'è visualizzata solo negli impianti ELE

      If myLev < EnumClienteLAB.ELE Then
         ' Below the ELE level, the three mode options keep their roles but show these labels.
         EN_MSG_ZAC.Text = "KS2M-SA"
         EN_VIRTUAL_KBD.Text = "KSCV-SA"
         EN_REC_MSG.Text = "KSMC-SA"
      End If


   End Sub
   Private Sub OK_Button_Click() Handles OK_BUT.Click
      'chiede c.s. per chiave
      Dim act_code As String
      Dim TYPE_ID As Byte

      Dim keyreq As String = ""

      ' The first checked option wins, in this order, and TYPE_ID becomes the last part of the
      ' activation code.
      If Me.EN_VIRTUAL_KBD.Checked Then
         keyreq = "VIRTUAL_KBD"
         TYPE_ID = 2
      ElseIf Me.EN_REC_MSG.Checked Then
         keyreq = "REC_KBD"
         TYPE_ID = 1
      ElseIf Me.EN_MSG_ZAC.Checked Then
         keyreq = "ZAC_MSG"
         TYPE_ID = 0
      End If

      If keyreq = "" Then
         MsgBox(GetMess(206), MsgBoxStyle.Critical)
         Exit Sub
      End If

      ' The parts are joined as text, so serial 1101234 with REC_MSG gives "16-1101234-1".
      act_code = CByte(16) & "-" & SERIAL_ID.Text & "-" & TYPE_ID

      If CInt(SERIAL_ID.Text) > 1101000 Then
         Dim myTempl As String = My.Resources.swkey_req
         myTempl = myTempl.Replace("{PROJ_DIR}", projectDIR.FullName)
         myTempl = myTempl.Replace("{SERIAL}", SERIAL_ID.Text)
         myTempl = myTempl.Replace("{KEY_REQ}", keyreq)
         myTempl = myTempl.Replace("{ACT_CODE}", act_code)

         Dim msgFILE As String = IO.Path.Combine(projectDIR.FullName, "SoftwareKeyRequest.txt")

         IO.File.WriteAllText(msgFILE, myTempl)

         Dim psi As New ProcessStartInfo
         psi.FileName = msgFILE

         Process.Start(psi)

         Me.Close()

      End If

   End Sub
   Private Sub SERIAL_ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SERIAL_ID.TextChanged
      ' Val reads the leading number, so empty or non-numeric text gives 0 and leaves OK disabled.
      OK_BUT.Enabled = Val(SERIAL_ID.Text) > 1101000
   End Sub
End Class
