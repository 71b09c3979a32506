<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrMsgDialog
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrMsgDialog))
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.up1 = New Infragistics.Win.Misc.UltraPanel()
        Me.ck1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lb1 = New Infragistics.Win.Misc.UltraLabel()
        Me.bt3 = New Infragistics.Win.Misc.UltraButton()
        Me.bt2 = New Infragistics.Win.Misc.UltraButton()
        Me.bt1 = New Infragistics.Win.Misc.UltraButton()
        Me.bt0 = New Infragistics.Win.Misc.UltraButton()
        Me.up1.ClientArea.SuspendLayout()
        Me.up1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 519.0R
        Me.ReSize1.InitialHostContainerWidth = 799.0R
        Me.ReSize1.Tag = Nothing
        '
        'up1
        '
        Appearance1.BackColor = System.Drawing.Color.SpringGreen
        Appearance1.BackColor2 = System.Drawing.Color.Aquamarine
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.up1.Appearance = Appearance1
        Me.up1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        '
        'up1.ClientArea
        '
        Me.up1.ClientArea.Controls.Add(Me.ck1)
        Me.up1.ClientArea.Controls.Add(Me.Label1)
        Me.up1.ClientArea.Controls.Add(Me.Panel1)
        Me.up1.ClientArea.Controls.Add(Me.bt3)
        Me.up1.ClientArea.Controls.Add(Me.bt2)
        Me.up1.ClientArea.Controls.Add(Me.bt1)
        Me.up1.ClientArea.Controls.Add(Me.bt0)
        Me.up1.Location = New System.Drawing.Point(6, 7)
        Me.up1.Name = "up1"
        Me.up1.Size = New System.Drawing.Size(787, 505)
        Me.up1.TabIndex = 12
        '
        'ck1
        '
        Me.ck1.AutoSize = True
        Me.ck1.BackColor = System.Drawing.Color.Transparent
        Me.ck1.CheckAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ck1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck1.Location = New System.Drawing.Point(377, 464)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(195, 17)
        Me.ck1.TabIndex = 589
        Me.ck1.Text = "No mostrar más en esta ronda"
        Me.ck1.UseVisualStyleBackColor = False
        Me.ck1.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Crimson
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(769, 36)
        Me.Label1.TabIndex = 583
        Me.Label1.Text = "------------- A T E N C I O N -------------"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Brown
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lb1)
        Me.Panel1.Location = New System.Drawing.Point(7, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(769, 392)
        Me.Panel1.TabIndex = 584
        '
        'lb1
        '
        Appearance3.BackColor = System.Drawing.Color.Honeydew
        Appearance3.BackColor2 = System.Drawing.Color.Wheat
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextVAlignAsString = "Middle"
        Me.lb1.Appearance = Appearance3
        Me.lb1.AutoEllipsis = False
        Me.lb1.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.None
        Me.lb1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.Location = New System.Drawing.Point(4, 5)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(757, 379)
        Me.lb1.TabIndex = 0
        Me.lb1.Text = "Mensaje"
        '
        'bt3
        '
        Appearance4.BackColor = System.Drawing.Color.Gold
        Appearance4.BackColor2 = System.Drawing.Color.Yellow
        Appearance4.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.bt3.Appearance = Appearance4
        Me.bt3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010ToolbarButton
        Me.bt3.Location = New System.Drawing.Point(374, 457)
        Me.bt3.Name = "bt3"
        Me.bt3.Size = New System.Drawing.Size(86, 30)
        Me.bt3.TabIndex = 587
        Me.bt3.TabStop = False
        Me.bt3.Text = "Cancelar2"
        Me.bt3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.bt3.WrapText = False
        '
        'bt2
        '
        Appearance5.BackColor = System.Drawing.Color.Gold
        Appearance5.BackColor2 = System.Drawing.Color.Yellow
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.bt2.Appearance = Appearance5
        Me.bt2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010ToolbarButton
        Me.bt2.Location = New System.Drawing.Point(476, 457)
        Me.bt2.Name = "bt2"
        Me.bt2.Size = New System.Drawing.Size(86, 30)
        Me.bt2.TabIndex = 588
        Me.bt2.TabStop = False
        Me.bt2.Text = "Cancelar"
        Me.bt2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.bt2.WrapText = False
        '
        'bt1
        '
        Appearance6.BackColor = System.Drawing.Color.Gold
        Appearance6.BackColor2 = System.Drawing.Color.Yellow
        Appearance6.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.bt1.Appearance = Appearance6
        Me.bt1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010ToolbarButton
        Me.bt1.Location = New System.Drawing.Point(578, 456)
        Me.bt1.Name = "bt1"
        Me.bt1.Size = New System.Drawing.Size(86, 30)
        Me.bt1.TabIndex = 585
        Me.bt1.TabStop = False
        Me.bt1.Text = "Continuar"
        Me.bt1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.bt1.WrapText = False
        '
        'bt0
        '
        Appearance7.BackColor = System.Drawing.Color.Gold
        Appearance7.BackColor2 = System.Drawing.Color.Yellow
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.bt0.Appearance = Appearance7
        Me.bt0.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010ToolbarButton
        Me.bt0.Location = New System.Drawing.Point(680, 456)
        Me.bt0.Name = "bt0"
        Me.bt0.Size = New System.Drawing.Size(86, 30)
        Me.bt0.TabIndex = 586
        Me.bt0.TabStop = False
        Me.bt0.Text = "OK"
        Me.bt0.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.bt0.WrapText = False
        '
        'ErrMsgDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ClientSize = New System.Drawing.Size(799, 519)
        Me.ControlBox = False
        Me.Controls.Add(Me.up1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErrMsgDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Atención"
        Me.TopMost = True
        Me.up1.ClientArea.ResumeLayout(False)
        Me.up1.ClientArea.PerformLayout()
        Me.up1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents up1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents bt3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bt2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bt1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bt0 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents lb1 As Infragistics.Win.Misc.UltraLabel
End Class
