<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MigrarCompanias
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MigrarCompanias))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ck01 = New System.Windows.Forms.CheckBox()
        Me.ub02 = New Infragistics.Win.Misc.UltraButton()
        Me.clbCompanias = New System.Windows.Forms.CheckedListBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ub01 = New Infragistics.Win.Misc.UltraButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbCupos = New System.Windows.Forms.Label()
        Me.lbTotalCompanias = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tbPasswordSP26 = New System.Windows.Forms.TextBox()
        Me.tbUsuarioSP26 = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.PapayaWhip
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ck01)
        Me.Panel1.Controls.Add(Me.ub02)
        Me.Panel1.Controls.Add(Me.clbCompanias)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.ub01)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lbCupos)
        Me.Panel1.Controls.Add(Me.lbTotalCompanias)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.tbPasswordSP26)
        Me.Panel1.Controls.Add(Me.tbUsuarioSP26)
        Me.Panel1.Location = New System.Drawing.Point(8, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(778, 659)
        Me.Panel1.TabIndex = 1
        Me.Panel1.TabStop = True
        '
        'ck01
        '
        Me.ck01.AutoSize = True
        Me.ck01.Location = New System.Drawing.Point(429, 583)
        Me.ck01.Name = "ck01"
        Me.ck01.Size = New System.Drawing.Size(150, 17)
        Me.ck01.TabIndex = 1835
        Me.ck01.Text = "Marque para migrar Todas"
        Me.ck01.UseVisualStyleBackColor = True
        '
        'ub02
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Spherical
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub02.Appearance = Appearance1
        Me.ub02.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.ub02.Enabled = False
        Appearance2.BackColorDisabled = System.Drawing.Color.Silver
        Appearance2.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub02.HotTrackAppearance = Appearance2
        Me.ub02.Location = New System.Drawing.Point(429, 606)
        Me.ub02.Name = "ub02"
        Me.ub02.Size = New System.Drawing.Size(109, 35)
        Me.ub02.TabIndex = 1834
        Me.ub02.TabStop = False
        Me.ub02.Text = "Migrar Compañías"
        Me.ub02.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'clbCompanias
        '
        Me.clbCompanias.Enabled = False
        Me.clbCompanias.FormattingEnabled = True
        Me.clbCompanias.Location = New System.Drawing.Point(29, 337)
        Me.clbCompanias.Name = "clbCompanias"
        Me.clbCompanias.Size = New System.Drawing.Size(382, 304)
        Me.clbCompanias.TabIndex = 1833
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(6, 317)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(764, 2)
        Me.Label38.TabIndex = 1832
        '
        'ub01
        '
        Appearance3.BackColor = System.Drawing.Color.GreenYellow
        Appearance3.BackColor2 = System.Drawing.Color.Green
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub01.Appearance = Appearance3
        Me.ub01.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.ub01.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance4.BackColorDisabled = System.Drawing.Color.Silver
        Appearance4.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.BackHatchStyle = Infragistics.Win.BackHatchStyle.Horizontal
        Me.ub01.HotTrackAppearance = Appearance4
        Me.ub01.Location = New System.Drawing.Point(676, 608)
        Me.ub01.Name = "ub01"
        Me.ub01.Size = New System.Drawing.Size(75, 30)
        Me.ub01.TabIndex = 1831
        Me.ub01.TabStop = False
        Me.ub01.Text = "Cancelar"
        Me.ub01.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(754, 196)
        Me.Label1.TabIndex = 1830
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DeepPink
        Me.Label4.Location = New System.Drawing.Point(436, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 21)
        Me.Label4.TabIndex = 1829
        Me.Label4.Text = "Contraseña (Password)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DeepPink
        Me.Label7.Location = New System.Drawing.Point(193, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(211, 21)
        Me.Label7.TabIndex = 1829
        Me.Label7.Text = "Usuario de SP26"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbCupos
        '
        Me.lbCupos.BackColor = System.Drawing.Color.Transparent
        Me.lbCupos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCupos.ForeColor = System.Drawing.Color.Black
        Me.lbCupos.Location = New System.Drawing.Point(411, 382)
        Me.lbCupos.Name = "lbCupos"
        Me.lbCupos.Size = New System.Drawing.Size(30, 21)
        Me.lbCupos.TabIndex = 1829
        Me.lbCupos.Text = "0"
        Me.lbCupos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTotalCompanias
        '
        Me.lbTotalCompanias.BackColor = System.Drawing.Color.Transparent
        Me.lbTotalCompanias.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotalCompanias.ForeColor = System.Drawing.Color.Black
        Me.lbTotalCompanias.Location = New System.Drawing.Point(411, 348)
        Me.lbTotalCompanias.Name = "lbTotalCompanias"
        Me.lbTotalCompanias.Size = New System.Drawing.Size(30, 21)
        Me.lbTotalCompanias.TabIndex = 1829
        Me.lbTotalCompanias.Text = "0"
        Me.lbTotalCompanias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Crimson
        Me.Label6.Location = New System.Drawing.Point(447, 383)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(317, 21)
        Me.Label6.TabIndex = 1829
        Me.Label6.Text = "Compañías adicionales que puede migrar:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Crimson
        Me.Label5.Location = New System.Drawing.Point(447, 348)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(266, 21)
        Me.Label5.TabIndex = 1829
        Me.Label5.Text = "Total de compañías para migrar:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Crimson
        Me.Label3.Location = New System.Drawing.Point(70, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 21)
        Me.Label3.TabIndex = 1829
        Me.Label3.Text = "Complete:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Crimson
        Me.Label2.Location = New System.Drawing.Point(6, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(314, 21)
        Me.Label2.TabIndex = 1829
        Me.Label2.Text = "Migrar Compañías del programa previo."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(632, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(27, 17)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1825
        Me.PictureBox1.TabStop = False
        '
        'tbPasswordSP26
        '
        Me.tbPasswordSP26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPasswordSP26.Location = New System.Drawing.Point(436, 60)
        Me.tbPasswordSP26.Name = "tbPasswordSP26"
        Me.tbPasswordSP26.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPasswordSP26.Size = New System.Drawing.Size(190, 23)
        Me.tbPasswordSP26.TabIndex = 1
        '
        'tbUsuarioSP26
        '
        Me.tbUsuarioSP26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbUsuarioSP26.Location = New System.Drawing.Point(193, 60)
        Me.tbUsuarioSP26.Name = "tbUsuarioSP26"
        Me.tbUsuarioSP26.Size = New System.Drawing.Size(211, 23)
        Me.tbUsuarioSP26.TabIndex = 0
        '
        'MigrarCompanias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Wheat
        Me.ClientSize = New System.Drawing.Size(793, 673)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "MigrarCompanias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ub01 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents tbPasswordSP26 As TextBox
    Friend WithEvents tbUsuarioSP26 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents clbCompanias As CheckedListBox
    Friend WithEvents Label38 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lbCupos As Label
    Friend WithEvents lbTotalCompanias As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ub02 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ck01 As CheckBox
End Class
