<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConvertUtility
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConvertUtility))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ub2 = New Infragistics.Win.Misc.UltraButton()
        Me.lbProcesando = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ub1 = New Infragistics.Win.Misc.UltraButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ub3 = New Infragistics.Win.Misc.UltraButton()
        Me.lbFileFrom = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ub4 = New Infragistics.Win.Misc.UltraButton()
        Me.ck01 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 805.0R
        Me.ReSize1.InitialHostContainerWidth = 833.0R
        Me.ReSize1.Tag = Nothing
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(4, 39)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(827, 7)
        Me.Label38.TabIndex = 575
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Crimson
        Me.Label1.Location = New System.Drawing.Point(46, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(743, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Utilidad para Convertir archivo de versión previa a esta versión"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ub2)
        Me.Panel1.Controls.Add(Me.lbProcesando)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.ub1)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.ub3)
        Me.Panel1.Controls.Add(Me.lbFileFrom)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(16, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(802, 387)
        Me.Panel1.TabIndex = 0
        '
        'ub2
        '
        Appearance7.BackColor = System.Drawing.Color.Gold
        Appearance7.BackColor2 = System.Drawing.Color.Yellow
        Appearance7.BackColorDisabled = System.Drawing.Color.Silver
        Appearance7.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance7.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub2.Appearance = Appearance7
        Me.ub2.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Appearance8.BackColorDisabled = System.Drawing.Color.Silver
        Appearance8.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.BackHatchStyle = CType(2, Infragistics.Win.BackHatchStyle)
        Me.ub2.HotTrackAppearance = Appearance8
        Me.ub2.Location = New System.Drawing.Point(319, 294)
        Me.ub2.Name = "ub2"
        Me.ub2.Size = New System.Drawing.Size(87, 30)
        Me.ub2.TabIndex = 582
        Me.ub2.TabStop = False
        Me.ub2.Text = "Convertir"
        Me.ub2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lbProcesando
        '
        Me.lbProcesando.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProcesando.ForeColor = System.Drawing.Color.Black
        Me.lbProcesando.Location = New System.Drawing.Point(13, 334)
        Me.lbProcesando.Name = "lbProcesando"
        Me.lbProcesando.Size = New System.Drawing.Size(764, 17)
        Me.lbProcesando.TabIndex = 1
        Me.lbProcesando.Text = "-- Status --"
        Me.lbProcesando.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(33, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(727, 244)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = resources.GetString("Label12.Text")
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ub1
        '
        Appearance3.BackColor = System.Drawing.Color.Gold
        Appearance3.BackColor2 = System.Drawing.Color.Yellow
        Appearance3.BackColorDisabled = System.Drawing.Color.Silver
        Appearance3.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance3.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub1.Appearance = Appearance3
        Me.ub1.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Appearance4.BackColorDisabled = System.Drawing.Color.Silver
        Appearance4.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.BackHatchStyle = CType(2, Infragistics.Win.BackHatchStyle)
        Me.ub1.HotTrackAppearance = Appearance4
        Me.ub1.Location = New System.Drawing.Point(442, 294)
        Me.ub1.Name = "ub1"
        Me.ub1.Size = New System.Drawing.Size(87, 30)
        Me.ub1.TabIndex = 582
        Me.ub1.TabStop = False
        Me.ub1.Text = "Cancelar"
        Me.ub1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.ub1.WrapText = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 357)
        Me.ProgressBar1.MarqueeAnimationSpeed = 60
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(764, 17)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 0
        '
        'ub3
        '
        Appearance1.BackColor = System.Drawing.Color.Gold
        Appearance1.BackColor2 = System.Drawing.Color.Yellow
        Appearance1.BackColorDisabled = System.Drawing.Color.Silver
        Appearance1.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance1.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub3.Appearance = Appearance1
        Me.ub3.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Appearance2.BackColorDisabled = System.Drawing.Color.Silver
        Appearance2.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BackHatchStyle = CType(2, Infragistics.Win.BackHatchStyle)
        Me.ub3.HotTrackAppearance = Appearance2
        Me.ub3.Location = New System.Drawing.Point(18, 294)
        Me.ub3.Name = "ub3"
        Me.ub3.Size = New System.Drawing.Size(188, 30)
        Me.ub3.TabIndex = 582
        Me.ub3.TabStop = False
        Me.ub3.Text = "Escoja Compañía a Convertir"
        Me.ub3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lbFileFrom
        '
        Me.lbFileFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFileFrom.ForeColor = System.Drawing.Color.Black
        Me.lbFileFrom.Location = New System.Drawing.Point(129, 256)
        Me.lbFileFrom.Name = "lbFileFrom"
        Me.lbFileFrom.Size = New System.Drawing.Size(637, 29)
        Me.lbFileFrom.TabIndex = 1
        Me.lbFileFrom.Text = "Viejo Formato"
        Me.lbFileFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Brown
        Me.Label8.Location = New System.Drawing.Point(22, 262)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 17)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Convirtiendo:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ub4)
        Me.Panel2.Controls.Add(Me.ck01)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Location = New System.Drawing.Point(16, 456)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(802, 379)
        Me.Panel2.TabIndex = 0
        Me.Panel2.Visible = False
        '
        'ub4
        '
        Appearance5.BackColor = System.Drawing.Color.Gold
        Appearance5.BackColor2 = System.Drawing.Color.Yellow
        Appearance5.BackColorDisabled = System.Drawing.Color.Silver
        Appearance5.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance5.BackGradientStyle = CType(24, Infragistics.Win.GradientStyle)
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub4.Appearance = Appearance5
        Me.ub4.ButtonStyle = CType(20, Infragistics.Win.UIElementButtonStyle)
        Appearance6.BackColorDisabled = System.Drawing.Color.Silver
        Appearance6.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.BackHatchStyle = CType(2, Infragistics.Win.BackHatchStyle)
        Me.ub4.HotTrackAppearance = Appearance6
        Me.ub4.Location = New System.Drawing.Point(357, 282)
        Me.ub4.Name = "ub4"
        Me.ub4.Size = New System.Drawing.Size(87, 30)
        Me.ub4.TabIndex = 583
        Me.ub4.TabStop = False
        Me.ub4.Text = "Salir"
        Me.ub4.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ck01
        '
        Me.ck01.AutoSize = True
        Me.ck01.Location = New System.Drawing.Point(701, 217)
        Me.ck01.Name = "ck01"
        Me.ck01.Size = New System.Drawing.Size(15, 14)
        Me.ck01.TabIndex = 2
        Me.ck01.TabStop = False
        Me.ck01.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(18, 155)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(759, 35)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Los Datos de Especiliastas deben ser entrados nuevamente"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(18, 205)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(759, 35)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Marque si desea abrir el archivo recién convertido"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(18, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(759, 35)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Conversión Terminada - Puntos Adicionales"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ConvertUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(850, 805)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ConvertUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ConvertUtility"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ck01 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lbProcesando As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ub3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lbFileFrom As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ub2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub4 As Infragistics.Win.Misc.UltraButton

End Class
