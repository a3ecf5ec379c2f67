<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DefaultZac
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LINE_TEST_WINDOW = New System.Windows.Forms.NumericUpDown()
        Me.LINE_FAIL_THRESHOLD = New System.Windows.Forms.NumericUpDown()
        Me.LINE_V = New System.Windows.Forms.NumericUpDown()
        Me.DELTA_V = New System.Windows.Forms.NumericUpDown()
        Me.DELTA_LOAD = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.DEF_LINE_TEST_WINDOW = New System.Windows.Forms.CheckBox()
        Me.DEF_LINE_FAIL_THRESHOLD = New System.Windows.Forms.CheckBox()
        Me.DEF_LINE_V = New System.Windows.Forms.CheckBox()
        Me.DEF_DELTA_V = New System.Windows.Forms.CheckBox()
        Me.DEF_DELTA_LOAD = New System.Windows.Forms.CheckBox()
        CType(Me.LINE_TEST_WINDOW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LINE_FAIL_THRESHOLD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LINE_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DELTA_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DELTA_LOAD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = Global.BEST_LIB.Funzioni.GetMess(332)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = Global.BEST_LIB.Funzioni.GetMess(333)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = Global.BEST_LIB.Funzioni.GetMess(334)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(54, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Delta max"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = Global.BEST_LIB.Funzioni.GetMess(335)
        '
        'LINE_TEST_WINDOW
        '
        Me.LINE_TEST_WINDOW.Location = New System.Drawing.Point(114, 12)
        Me.LINE_TEST_WINDOW.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.LINE_TEST_WINDOW.Name = "LINE_TEST_WINDOW"
        Me.LINE_TEST_WINDOW.Size = New System.Drawing.Size(53, 20)
        Me.LINE_TEST_WINDOW.TabIndex = 3
        '
        'LINE_FAIL_THRESHOLD
        '
        Me.LINE_FAIL_THRESHOLD.Location = New System.Drawing.Point(114, 39)
        Me.LINE_FAIL_THRESHOLD.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.LINE_FAIL_THRESHOLD.Name = "LINE_FAIL_THRESHOLD"
        Me.LINE_FAIL_THRESHOLD.Size = New System.Drawing.Size(53, 20)
        Me.LINE_FAIL_THRESHOLD.TabIndex = 3
        '
        'LINE_V
        '
        Me.LINE_V.Location = New System.Drawing.Point(114, 78)
        Me.LINE_V.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.LINE_V.Name = "LINE_V"
        Me.LINE_V.Size = New System.Drawing.Size(53, 20)
        Me.LINE_V.TabIndex = 3
        '
        'DELTA_V
        '
        Me.DELTA_V.Location = New System.Drawing.Point(114, 103)
        Me.DELTA_V.Name = "DELTA_V"
        Me.DELTA_V.Size = New System.Drawing.Size(53, 20)
        Me.DELTA_V.TabIndex = 3
        '
        'DELTA_LOAD
        '
        Me.DELTA_LOAD.Location = New System.Drawing.Point(114, 140)
        Me.DELTA_LOAD.Name = "DELTA_LOAD"
        Me.DELTA_LOAD.Size = New System.Drawing.Size(53, 20)
        Me.DELTA_LOAD.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(173, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "%"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(173, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "%"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(173, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "V"
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(130, 207)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 6
        Me.OK_BUT.Text = "Ok"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'DEF_LINE_TEST_WINDOW
        '
        Me.DEF_LINE_TEST_WINDOW.AutoSize = True
        Me.DEF_LINE_TEST_WINDOW.Location = New System.Drawing.Point(234, 14)
        Me.DEF_LINE_TEST_WINDOW.Name = "DEF_LINE_TEST_WINDOW"
        Me.DEF_LINE_TEST_WINDOW.Size = New System.Drawing.Size(82, 17)
        Me.DEF_LINE_TEST_WINDOW.TabIndex = 7
        Me.DEF_LINE_TEST_WINDOW.Text = Global.BEST_LIB.Funzioni.GetMess(336)
        Me.DEF_LINE_TEST_WINDOW.UseVisualStyleBackColor = True
        '
        'DEF_LINE_FAIL_THRESHOLD
        '
        Me.DEF_LINE_FAIL_THRESHOLD.AutoSize = True
        Me.DEF_LINE_FAIL_THRESHOLD.Location = New System.Drawing.Point(234, 37)
        Me.DEF_LINE_FAIL_THRESHOLD.Name = "DEF_LINE_FAIL_THRESHOLD"
        Me.DEF_LINE_FAIL_THRESHOLD.Size = New System.Drawing.Size(82, 17)
        Me.DEF_LINE_FAIL_THRESHOLD.TabIndex = 7
        Me.DEF_LINE_FAIL_THRESHOLD.Text = Global.BEST_LIB.Funzioni.GetMess(336)
        Me.DEF_LINE_FAIL_THRESHOLD.UseVisualStyleBackColor = True
        '
        'DEF_LINE_V
        '
        Me.DEF_LINE_V.AutoSize = True
        Me.DEF_LINE_V.Location = New System.Drawing.Point(234, 80)
        Me.DEF_LINE_V.Name = "DEF_LINE_V"
        Me.DEF_LINE_V.Size = New System.Drawing.Size(82, 17)
        Me.DEF_LINE_V.TabIndex = 7
        Me.DEF_LINE_V.Text = Global.BEST_LIB.Funzioni.GetMess(336)
        Me.DEF_LINE_V.UseVisualStyleBackColor = True
        '
        'DEF_DELTA_V
        '
        Me.DEF_DELTA_V.AutoSize = True
        Me.DEF_DELTA_V.Location = New System.Drawing.Point(234, 106)
        Me.DEF_DELTA_V.Name = "DEF_DELTA_V"
        Me.DEF_DELTA_V.Size = New System.Drawing.Size(82, 17)
        Me.DEF_DELTA_V.TabIndex = 7
        Me.DEF_DELTA_V.Text = Global.BEST_LIB.Funzioni.GetMess(336)
        Me.DEF_DELTA_V.UseVisualStyleBackColor = True
        '
        'DEF_DELTA_LOAD
        '
        Me.DEF_DELTA_LOAD.AutoSize = True
        Me.DEF_DELTA_LOAD.Location = New System.Drawing.Point(234, 141)
        Me.DEF_DELTA_LOAD.Name = "DEF_DELTA_LOAD"
        Me.DEF_DELTA_LOAD.Size = New System.Drawing.Size(82, 17)
        Me.DEF_DELTA_LOAD.TabIndex = 7
        Me.DEF_DELTA_LOAD.Text = Global.BEST_LIB.Funzioni.GetMess(336)
        Me.DEF_DELTA_LOAD.UseVisualStyleBackColor = True
        '
        'DefaultZac
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 242)
        Me.Controls.Add(Me.DEF_DELTA_LOAD)
        Me.Controls.Add(Me.DEF_DELTA_V)
        Me.Controls.Add(Me.DEF_LINE_V)
        Me.Controls.Add(Me.DEF_LINE_FAIL_THRESHOLD)
        Me.Controls.Add(Me.DEF_LINE_TEST_WINDOW)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DELTA_LOAD)
        Me.Controls.Add(Me.DELTA_V)
        Me.Controls.Add(Me.LINE_V)
        Me.Controls.Add(Me.LINE_FAIL_THRESHOLD)
        Me.Controls.Add(Me.LINE_TEST_WINDOW)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DefaultZac"
        Me.Text = Global.BEST_LIB.Funzioni.GetMess(337)
        CType(Me.LINE_TEST_WINDOW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LINE_FAIL_THRESHOLD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LINE_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DELTA_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DELTA_LOAD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LINE_TEST_WINDOW As System.Windows.Forms.NumericUpDown
    Friend WithEvents LINE_FAIL_THRESHOLD As System.Windows.Forms.NumericUpDown
    Friend WithEvents LINE_V As System.Windows.Forms.NumericUpDown
    Friend WithEvents DELTA_V As System.Windows.Forms.NumericUpDown
    Friend WithEvents DELTA_LOAD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents DEF_LINE_TEST_WINDOW As System.Windows.Forms.CheckBox
    Friend WithEvents DEF_LINE_FAIL_THRESHOLD As System.Windows.Forms.CheckBox
    Friend WithEvents DEF_LINE_V As System.Windows.Forms.CheckBox
    Friend WithEvents DEF_DELTA_V As System.Windows.Forms.CheckBox
    Friend WithEvents DEF_DELTA_LOAD As System.Windows.Forms.CheckBox
End Class
