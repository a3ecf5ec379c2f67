<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GRP_SEL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GRP_LAB = New System.Windows.Forms.Label()
        Me.DEL_GRP_BUT = New System.Windows.Forms.Button()
        Me.EDIT_GRP_BUT = New System.Windows.Forms.Button()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.NEW_GRP_BUT = New System.Windows.Forms.Button()
        Me.GRP_LSTW = New System.Windows.Forms.ListView()
        Me.imgLST = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'GRP_LAB
        '
        Me.GRP_LAB.AutoSize = True
        Me.GRP_LAB.Location = New System.Drawing.Point(10, 9)
        Me.GRP_LAB.Name = "GRP_LAB"
        Me.GRP_LAB.Size = New System.Drawing.Size(10, 13)
        Me.GRP_LAB.TabIndex = 1
        Me.GRP_LAB.Text = BEST_LIB.Funzioni.GetMess(28) + ":"
        '
        'DEL_GRP_BUT
        '
        Me.DEL_GRP_BUT.Location = New System.Drawing.Point(420, 342)
        Me.DEL_GRP_BUT.Name = "DEL_GRP_BUT"
        Me.DEL_GRP_BUT.Size = New System.Drawing.Size(99, 23)
        Me.DEL_GRP_BUT.TabIndex = 2
        Me.DEL_GRP_BUT.Text = BEST_LIB.Funzioni.GetMess(90)
        Me.DEL_GRP_BUT.UseVisualStyleBackColor = True
        '
        'EDIT_GRP_BUT
        '
        Me.EDIT_GRP_BUT.Location = New System.Drawing.Point(420, 313)
        Me.EDIT_GRP_BUT.Name = "EDIT_GRP_BUT"
        Me.EDIT_GRP_BUT.Size = New System.Drawing.Size(99, 23)
        Me.EDIT_GRP_BUT.TabIndex = 3
        Me.EDIT_GRP_BUT.Text = BEST_LIB.Funzioni.GetMess(91)
        Me.EDIT_GRP_BUT.UseVisualStyleBackColor = True
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(227, 372)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 4
        Me.OK_BUT.Text = "Ok"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'NEW_GRP_BUT
        '
        Me.NEW_GRP_BUT.Location = New System.Drawing.Point(420, 25)
        Me.NEW_GRP_BUT.Name = "NEW_GRP_BUT"
        Me.NEW_GRP_BUT.Size = New System.Drawing.Size(99, 23)
        Me.NEW_GRP_BUT.TabIndex = 5
        Me.NEW_GRP_BUT.Text = BEST_LIB.Funzioni.GetMess(92)
        Me.NEW_GRP_BUT.UseVisualStyleBackColor = True
        '
        'GRP_LSTW
        '
        Me.GRP_LSTW.HideSelection = False
        Me.GRP_LSTW.Location = New System.Drawing.Point(13, 25)
        Me.GRP_LSTW.Name = "GRP_LSTW"
        Me.GRP_LSTW.Size = New System.Drawing.Size(400, 340)
        Me.GRP_LSTW.TabIndex = 6
        Me.GRP_LSTW.UseCompatibleStateImageBehavior = False
        '
        'imgLST
        '
        Me.imgLST.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgLST.ImageSize = New System.Drawing.Size(32, 32)
        Me.imgLST.TransparentColor = System.Drawing.Color.Transparent
        '
        'GRP_SEL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 407)
        Me.Controls.Add(Me.GRP_LSTW)
        Me.Controls.Add(Me.NEW_GRP_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.EDIT_GRP_BUT)
        Me.Controls.Add(Me.DEL_GRP_BUT)
        Me.Controls.Add(Me.GRP_LAB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MinimizeBox = False
        Me.Name = "GRP_SEL"
        Me.Text = BEST_LIB.Funzioni.GetMess(27)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRP_LAB As System.Windows.Forms.Label
    Friend WithEvents DEL_GRP_BUT As System.Windows.Forms.Button
    Friend WithEvents EDIT_GRP_BUT As System.Windows.Forms.Button
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents NEW_GRP_BUT As System.Windows.Forms.Button
    Friend WithEvents GRP_LSTW As System.Windows.Forms.ListView
    Friend WithEvents imgLST As System.Windows.Forms.ImageList
End Class
