<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrdenarComp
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.rbU04 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rbU03 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rbU02 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rbU01 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.rb04 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rb03 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rb02 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rb01 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.ub01 = New Infragistics.Win.Misc.UltraButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ub02 = New Infragistics.Win.Misc.UltraButton()
        Me.tbTotal = New System.Windows.Forms.TextBox()
        Me.rb05 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rbU06 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rbU05 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.rbB03 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rbB02 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.rbB01 = New Infragistics.Win.UltraWinEditors.UltraRadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.rbU04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbU03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbU02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbU01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.rb04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rb03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rb02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rb01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rb05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbU06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbU05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.rbB03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbB02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbB01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LawnGreen
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(0, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(761, 560)
        Me.Panel2.TabIndex = 4
        Me.Panel2.TabStop = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.MistyRose
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.UltraGroupBox3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.UltraGroupBox2)
        Me.Panel1.Controls.Add(Me.UltraGroupBox1)
        Me.Panel1.Controls.Add(Me.ub01)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ub02)
        Me.Panel1.Controls.Add(Me.tbTotal)
        Me.Panel1.Location = New System.Drawing.Point(5, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 548)
        Me.Panel1.TabIndex = 1
        Me.Panel1.TabStop = True
        '
        'UltraGroupBox2
        '
        Appearance1.BackColor = System.Drawing.Color.MistyRose
        Me.UltraGroupBox2.Appearance = Appearance1
        Me.UltraGroupBox2.Controls.Add(Me.rbU06)
        Me.UltraGroupBox2.Controls.Add(Me.rbU05)
        Me.UltraGroupBox2.Controls.Add(Me.rbU04)
        Me.UltraGroupBox2.Controls.Add(Me.rbU03)
        Me.UltraGroupBox2.Controls.Add(Me.rbU02)
        Me.UltraGroupBox2.Controls.Add(Me.rbU01)
        Me.UltraGroupBox2.Controls.Add(Me.ComboBox1)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(349, 29)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(365, 162)
        Me.UltraGroupBox2.TabIndex = 1834
        '
        'rbU04
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.SizeInPoints = 10.0!
        Me.rbU04.Appearance = Appearance2
        Me.rbU04.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbU04.Location = New System.Drawing.Point(15, 81)
        Me.rbU04.Name = "rbU04"
        Me.rbU04.Size = New System.Drawing.Size(368, 20)
        Me.rbU04.TabIndex = 1833
        Me.rbU04.Text = "4 Usuarios Adicionales $276 - $69 por Usuario"
        '
        'rbU03
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.SizeInPoints = 10.0!
        Me.rbU03.Appearance = Appearance3
        Me.rbU03.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbU03.Location = New System.Drawing.Point(15, 57)
        Me.rbU03.Name = "rbU03"
        Me.rbU03.Size = New System.Drawing.Size(368, 20)
        Me.rbU03.TabIndex = 1833
        Me.rbU03.Text = "3 Usuarios Adicionales $237 - $79 por Usuario"
        '
        'rbU02
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.SizeInPoints = 10.0!
        Me.rbU02.Appearance = Appearance4
        Me.rbU02.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbU02.Location = New System.Drawing.Point(15, 34)
        Me.rbU02.Name = "rbU02"
        Me.rbU02.Size = New System.Drawing.Size(368, 20)
        Me.rbU02.TabIndex = 1833
        Me.rbU02.Text = "2 Usuarios Adicionales $178 - $89 por Usuario"
        '
        'rbU01
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.SizeInPoints = 10.0!
        Me.rbU01.Appearance = Appearance5
        Me.rbU01.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbU01.Location = New System.Drawing.Point(15, 9)
        Me.rbU01.Name = "rbU01"
        Me.rbU01.Size = New System.Drawing.Size(368, 20)
        Me.rbU01.TabIndex = 1833
        Me.rbU01.Text = "1 Usuario adicional $99"
        '
        'UltraGroupBox1
        '
        Appearance6.BackColor = System.Drawing.Color.MistyRose
        Me.UltraGroupBox1.Appearance = Appearance6
        Me.UltraGroupBox1.Controls.Add(Me.rb05)
        Me.UltraGroupBox1.Controls.Add(Me.rb04)
        Me.UltraGroupBox1.Controls.Add(Me.rb03)
        Me.UltraGroupBox1.Controls.Add(Me.rb02)
        Me.UltraGroupBox1.Controls.Add(Me.rb01)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(31, 29)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(270, 141)
        Me.UltraGroupBox1.TabIndex = 1834
        '
        'rb04
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.SizeInPoints = 10.0!
        Me.rb04.Appearance = Appearance8
        Me.rb04.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rb04.Location = New System.Drawing.Point(15, 82)
        Me.rb04.Name = "rb04"
        Me.rb04.Size = New System.Drawing.Size(232, 20)
        Me.rb04.TabIndex = 1833
        Me.rb04.Text = "100 Companias adicionales $99"
        '
        'rb03
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.SizeInPoints = 10.0!
        Me.rb03.Appearance = Appearance9
        Me.rb03.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rb03.Location = New System.Drawing.Point(15, 58)
        Me.rb03.Name = "rb03"
        Me.rb03.Size = New System.Drawing.Size(232, 20)
        Me.rb03.TabIndex = 1833
        Me.rb03.Text = " 40 Companias adicionales $70"
        '
        'rb02
        '
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.SizeInPoints = 10.0!
        Me.rb02.Appearance = Appearance10
        Me.rb02.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rb02.Location = New System.Drawing.Point(15, 35)
        Me.rb02.Name = "rb02"
        Me.rb02.Size = New System.Drawing.Size(232, 20)
        Me.rb02.TabIndex = 1833
        Me.rb02.Text = " 20 Companias adicionales $45"
        '
        'rb01
        '
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.SizeInPoints = 10.0!
        Me.rb01.Appearance = Appearance11
        Me.rb01.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rb01.Location = New System.Drawing.Point(15, 10)
        Me.rb01.Name = "rb01"
        Me.rb01.Size = New System.Drawing.Size(232, 20)
        Me.rb01.TabIndex = 1833
        Me.rb01.Text = " 10 Companias adicionales $35"
        '
        'ub01
        '
        Appearance12.BackColor = System.Drawing.Color.GreenYellow
        Appearance12.BackColor2 = System.Drawing.Color.Green
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.ControlTop
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub01.Appearance = Appearance12
        Me.ub01.ButtonStyle = Infragistics.Win.UIElementButtonStyle.SystemToolbarButtonElement
        Me.ub01.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance13.BackColorDisabled = System.Drawing.Color.Silver
        Appearance13.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.BackHatchStyle = Infragistics.Win.BackHatchStyle.BackwardDiagonal
        Me.ub01.HotTrackAppearance = Appearance13
        Me.ub01.Location = New System.Drawing.Point(667, 506)
        Me.ub01.Name = "ub01"
        Me.ub01.Size = New System.Drawing.Size(75, 30)
        Me.ub01.TabIndex = 1831
        Me.ub01.TabStop = False
        Me.ub01.Text = "Cancelar"
        Me.ub01.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(533, 474)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 20)
        Me.Label9.TabIndex = 1829
        Me.Label9.Text = "Total a Pagar"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkMagenta
        Me.Label3.Location = New System.Drawing.Point(350, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(286, 21)
        Me.Label3.TabIndex = 1829
        Me.Label3.Text = "Ordenar Usuarios Adicionales"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkMagenta
        Me.Label2.Location = New System.Drawing.Point(22, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(286, 21)
        Me.Label2.TabIndex = 1829
        Me.Label2.Text = "Ordenar Companias Adicionales"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"7 Días", "30 Días", "60 Días", "90 Días"})
        Me.ComboBox1.Location = New System.Drawing.Point(293, 107)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(43, 21)
        Me.ComboBox1.TabIndex = 1828
        '
        'ub02
        '
        Appearance14.BackColor = System.Drawing.Color.Gold
        Appearance14.BackColor2 = System.Drawing.Color.Yellow
        Appearance14.BackColorDisabled = System.Drawing.Color.Silver
        Appearance14.BackColorDisabled2 = System.Drawing.Color.Silver
        Appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.ControlTop
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance14.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ub02.Appearance = Appearance14
        Me.ub02.ButtonStyle = Infragistics.Win.UIElementButtonStyle.SystemToolbarButtonElement
        Appearance15.BackColorDisabled = System.Drawing.Color.Silver
        Appearance15.BackColorDisabled2 = System.Drawing.Color.Gainsboro
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.BackHatchStyle = Infragistics.Win.BackHatchStyle.BackwardDiagonal
        Me.ub02.HotTrackAppearance = Appearance15
        Me.ub02.Location = New System.Drawing.Point(556, 508)
        Me.ub02.Name = "ub02"
        Me.ub02.Size = New System.Drawing.Size(97, 28)
        Me.ub02.TabIndex = 1826
        Me.ub02.TabStop = False
        Me.ub02.Text = "Procesar Pago"
        Me.ub02.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'tbTotal
        '
        Me.tbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotal.Location = New System.Drawing.Point(667, 473)
        Me.tbTotal.Name = "tbTotal"
        Me.tbTotal.ReadOnly = True
        Me.tbTotal.Size = New System.Drawing.Size(73, 23)
        Me.tbTotal.TabIndex = 0
        Me.tbTotal.TabStop = False
        '
        'rb05
        '
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Appearance16.FontData.BoldAsString = "True"
        Appearance16.FontData.SizeInPoints = 10.0!
        Me.rb05.Appearance = Appearance16
        Me.rb05.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rb05.Checked = True
        Me.rb05.Location = New System.Drawing.Point(15, 106)
        Me.rb05.Name = "rb05"
        Me.rb05.Size = New System.Drawing.Size(254, 20)
        Me.rb05.TabIndex = 1834
        Me.rb05.Text = "No anadir Compañías Adicionales"
        '
        'rbU06
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Appearance17.FontData.BoldAsString = "True"
        Appearance17.FontData.SizeInPoints = 10.0!
        Me.rbU06.Appearance = Appearance17
        Me.rbU06.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbU06.Checked = True
        Me.rbU06.Location = New System.Drawing.Point(15, 132)
        Me.rbU06.Name = "rbU06"
        Me.rbU06.Size = New System.Drawing.Size(341, 20)
        Me.rbU06.TabIndex = 1836
        Me.rbU06.TabStop = False
        Me.rbU06.Text = "No ordenar Usuarios Adicionales"
        '
        'rbU05
        '
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.FontData.SizeInPoints = 10.0!
        Me.rbU05.Appearance = Appearance18
        Me.rbU05.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbU05.Location = New System.Drawing.Point(15, 107)
        Me.rbU05.Name = "rbU05"
        Me.rbU05.Size = New System.Drawing.Size(272, 20)
        Me.rbU05.TabIndex = 1835
        Me.rbU05.TabStop = False
        Me.rbU05.Text = "Escoja a su discresión $59 por usuario"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.HotPink
        Me.Label16.Location = New System.Drawing.Point(4, 213)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(742, 7)
        Me.Label16.TabIndex = 1894
        '
        'UltraGroupBox3
        '
        Appearance19.BackColor = System.Drawing.Color.MistyRose
        Me.UltraGroupBox3.Appearance = Appearance19
        Me.UltraGroupBox3.Controls.Add(Me.rbB03)
        Me.UltraGroupBox3.Controls.Add(Me.rbB02)
        Me.UltraGroupBox3.Controls.Add(Me.rbB01)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(50, 331)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(694, 84)
        Me.UltraGroupBox3.TabIndex = 1893
        '
        'rbB03
        '
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Appearance20.FontData.BoldAsString = "True"
        Appearance20.FontData.SizeInPoints = 12.0!
        Me.rbB03.Appearance = Appearance20
        Me.rbB03.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbB03.Location = New System.Drawing.Point(15, 57)
        Me.rbB03.Name = "rbB03"
        Me.rbB03.Size = New System.Drawing.Size(661, 20)
        Me.rbB03.TabIndex = 1833
        Me.rbB03.TabStop = False
        Me.rbB03.Text = "Premium $24.95 >> Backup diario de todas las compañías (retiene hasta 40 backups " & _
            "por Compañía)"
        '
        'rbB02
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.SizeInPoints = 12.0!
        Me.rbB02.Appearance = Appearance7
        Me.rbB02.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbB02.Location = New System.Drawing.Point(15, 34)
        Me.rbB02.Name = "rbB02"
        Me.rbB02.Size = New System.Drawing.Size(466, 20)
        Me.rbB02.TabIndex = 1833
        Me.rbB02.TabStop = False
        Me.rbB02.Text = "Mejorado $19.95 >> Backups cada tres dias (retiene hasta 35 backups)"
        '
        'rbB01
        '
        Appearance21.BackColor = System.Drawing.Color.Transparent
        Appearance21.FontData.BoldAsString = "True"
        Appearance21.FontData.SizeInPoints = 12.0!
        Me.rbB01.Appearance = Appearance21
        Me.rbB01.BackColorInternal = System.Drawing.Color.MistyRose
        Me.rbB01.Checked = True
        Me.rbB01.Location = New System.Drawing.Point(15, 9)
        Me.rbB01.Name = "rbB01"
        Me.rbB01.Size = New System.Drawing.Size(466, 20)
        Me.rbB01.TabIndex = 1833
        Me.rbB01.Text = "0.00 > 1 Backup Mensual por compañía  (Incluido)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LawnGreen
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(29, 259)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(650, 56)
        Me.Label6.TabIndex = 1890
        Me.Label6.Text = "¡No se arriesgue a perder la información de su compañía! Proteja sus datos con " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nuestros backups autom" & _
            "áticos en la nube. ¡Su tranquilidad vale mucho más!"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label4.Location = New System.Drawing.Point(134, 433)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(547, 20)
        Me.Label4.TabIndex = 1891
        Me.Label4.Text = "Esta orden no conlleva cobro de IVU (Nosotros lo pagamos)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkMagenta
        Me.Label5.Location = New System.Drawing.Point(14, 228)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 21)
        Me.Label5.TabIndex = 1892
        Me.Label5.Text = "Ordenar Backups"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(61, 473)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 56)
        Me.Label1.TabIndex = 1895
        Me.Label1.Text = "Posteoriormente, puede volver a esta pantalla a ordenar si desea más capacidad"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OrdenarComp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(763, 563)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "OrdenarComp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OrdenarComp"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.rbU04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbU03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbU02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbU01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.rb04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rb03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rb02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rb01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rb05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbU06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbU05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.rbB03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbB02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbB01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents rbU04 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rbU03 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rbU02 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rbU01 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents rb04 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rb03 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rb02 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rb01 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents ub01 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ub02 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbTotal As System.Windows.Forms.TextBox
    Friend WithEvents rbU06 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rbU05 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rb05 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents rbB03 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rbB02 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents rbB01 As Infragistics.Win.UltraWinEditors.UltraRadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
