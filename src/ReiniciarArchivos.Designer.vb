<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReiniciarArchivos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReiniciarArchivos))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ub01 = New Infragistics.Win.Misc.UltraButton()
        Me.ub02 = New Infragistics.Win.Misc.UltraButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label4.Location = New System.Drawing.Point(57, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(459, 42)
        Me.Label4.TabIndex = 611
        Me.Label4.Text = "Esta rutina re-inicia los archivos y los prepara para comenzar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "como si fuese la" &
    " primera vez de esta compañía."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(29, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(515, 69)
        Me.Label2.TabIndex = 612
        Me.Label2.Text = "Todas las nóminas y los totales serán borrados, sólo se retiene la" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "inform" &
    "ación completa de los empleados, la configuración de Cheques" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "y Comprobantes" &
    " y las Preferencias que apliquen."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Brown
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(563, 38)
        Me.Label1.TabIndex = 611
        Me.Label1.Text = "Re-Iniciar Archivos"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Label38.Location = New System.Drawing.Point(7, 49)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(558, 7)
        Me.Label38.TabIndex = 613
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ub01)
        Me.Panel1.Controls.Add(Me.ub02)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(7, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(575, 315)
        Me.Panel1.TabIndex = 614
        '
        'ub01
        '
        Appearance13.BackColor = System.Drawing.Color.LimeGreen
        Appearance13.BackColor2 = System.Drawing.Color.PowderBlue
        Appearance13.BackColorDisabled = System.Drawing.Color.DarkGray
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance13.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub01.Appearance = Appearance13
        Me.ub01.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Me.ub01.Location = New System.Drawing.Point(464, 269)
        Me.ub01.Name = "ub01"
        Me.ub01.Size = New System.Drawing.Size(93, 30)
        Me.ub01.TabIndex = 616
        Me.ub01.TabStop = False
        Me.ub01.Text = "Cancelar"
        Me.ub01.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub01.WrapText = False
        '
        'ub02
        '
        Appearance14.BackColor = System.Drawing.Color.Gold
        Appearance14.BackColor2 = System.Drawing.Color.Yellow
        Appearance14.BackColorDisabled = System.Drawing.Color.Silver
        Appearance14.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.DiagonalLeft
        Appearance14.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub02.Appearance = Appearance14
        Me.ub02.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPCommandButton
        Appearance15.BackColorDisabled = System.Drawing.Color.Silver
        Appearance15.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.BackHatchStyle = Infragistics.Win.BackHatchStyle.DarkDownwardDiagonal
        Me.ub02.HotTrackAppearance = Appearance15
        Me.ub02.Location = New System.Drawing.Point(365, 269)
        Me.ub02.Name = "ub02"
        Me.ub02.Size = New System.Drawing.Size(93, 30)
        Me.ub02.TabIndex = 615
        Me.ub02.TabStop = False
        Me.ub02.Text = "Proceder"
        Me.ub02.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub02.WrapText = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(56, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(460, 54)
        Me.Label3.TabIndex = 612
        Me.Label3.Text = "!SUGERIMOS ENCARECIDAMENTE QUE HAGA UN BACKUP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DE SU DATA ANTES DE USAR E" &
    "STA FUNCION!"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReiniciarArchivos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SaddleBrown
        Me.ClientSize = New System.Drawing.Size(590, 331)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ReiniciarArchivos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ub02 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ub01 As Infragistics.Win.Misc.UltraButton
End Class
