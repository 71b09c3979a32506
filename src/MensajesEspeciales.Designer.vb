<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MensajesEsp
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MensajesEsp))
        Me.ReSize1 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.Lb1 = New System.Windows.Forms.Label
        Me.bt0 = New Infragistics.Win.Misc.UltraButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lb3 = New System.Windows.Forms.Label
        Me.lb2 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReSize1
        '
        Me.ReSize1.About = Nothing
        Me.ReSize1.AutoCenterFormOnLoad = False
        Me.ReSize1.Enabled = False
        Me.ReSize1.HostContainer = Me
        Me.ReSize1.InitialHostContainerHeight = 545
        Me.ReSize1.InitialHostContainerWidth = 749
        Me.ReSize1.Tag = Nothing
        '
        'Lb1
        '
        Me.Lb1.BackColor = System.Drawing.Color.Transparent
        Me.Lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb1.ForeColor = System.Drawing.Color.Black
        Me.Lb1.Location = New System.Drawing.Point(5, 0)
        Me.Lb1.Name = "Lb1"
        Me.Lb1.Size = New System.Drawing.Size(724, 57)
        Me.Lb1.TabIndex = 2
        Me.Lb1.Text = "Label1"
        Me.Lb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt0
        '
        Appearance100.BackColor = System.Drawing.Color.Gold
        Appearance100.BackColor2 = System.Drawing.Color.Yellow
        Appearance100.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance100.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.bt0.Appearance = Appearance100
        Me.bt0.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.bt0.Location = New System.Drawing.Point(682, 480)
        Me.bt0.Name = "bt0"
        Me.bt0.Size = New System.Drawing.Size(47, 30)
        Me.bt0.TabIndex = 586
        Me.bt0.TabStop = False
        Me.bt0.Text = "OK"
        Me.bt0.UseFlatMode = Infragistics.Win.DefaultableBoolean.False
        Me.bt0.WrapText = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.lb3)
        Me.Panel1.Controls.Add(Me.lb2)
        Me.Panel1.Controls.Add(Me.Lb1)
        Me.Panel1.Controls.Add(Me.bt0)
        Me.Panel1.Location = New System.Drawing.Point(5, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(739, 530)
        Me.Panel1.TabIndex = 589
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.SaddleBrown
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Firebrick
        Me.LinkLabel1.LinkColor = System.Drawing.Color.MistyRose
        Me.LinkLabel1.Location = New System.Drawing.Point(23, 492)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(111, 15)
        Me.LinkLabel1.TabIndex = 590
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "soporte-remoto.example"
        Me.LinkLabel1.Visible = False
        '
        'lb3
        '
        Me.lb3.BackColor = System.Drawing.Color.Transparent
        Me.lb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb3.ForeColor = System.Drawing.Color.Black
        Me.lb3.Location = New System.Drawing.Point(5, 322)
        Me.lb3.Name = "lb3"
        Me.lb3.Size = New System.Drawing.Size(724, 114)
        Me.lb3.TabIndex = 2
        Me.lb3.Text = "Label1"
        Me.lb3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lb2
        '
        Me.lb2.BackColor = System.Drawing.Color.Transparent
        Me.lb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb2.ForeColor = System.Drawing.Color.Black
        Me.lb2.Location = New System.Drawing.Point(5, 67)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(724, 245)
        Me.lb2.TabIndex = 2
        Me.lb2.Text = "Label1"
        Me.lb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MensajesEsp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkOrange
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(749, 545)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.DodgerBlue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MensajesEsp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Atención"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents Lb1 As System.Windows.Forms.Label
    Friend WithEvents bt0 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lb3 As System.Windows.Forms.Label
    Friend WithEvents lb2 As System.Windows.Forms.Label
End Class
