Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports System.Security
Imports System.Net.Mail
Imports System.Management
Imports System.Drawing.Printing

Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    Private Sub _HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated

        ReSize1.Enabled = True

    End Sub
    Private Sub Contribuciones_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Variables.UseForm = "Contribuciones"
        ' The form is maximized before the layout below, so Me.Height already holds the maximized
        ' height when the grid heights are worked out from it.
        Me.WindowState = FormWindowState.Maximized
        Me.KeyPreview = True
        Me.AutoScroll = False
        ' FlagStart stays True through the whole setup and is cleared only at the end, after the
        ' grouping is applied and both grids are hidden.
        FlagStart = True
        ' Panel1 sits 8 px from the left and 20 px below Label38, and both grids share its left
        ' edge and start 5 px above it. This puts all three in one spot, so whichever is in front
        ' is what the user sees.
        Panel1.Left = 8
        Panel1.Top = Label38.Top + 20
        ug1.Left = Panel1.Left
        ug1.Top = Panel1.Top - 5
        ' Both grids get the form height minus 250, so a maximized height of 1040 gives grids 790
        ' px tall.
        ug1.Height = Me.Height - 250
        ug2.Left = Panel1.Left
        ug2.Top = Panel1.Top - 5
        ug2.Height = Me.Height - 250
        Flag = 2
        GetLaFechaMasReciente()
        NbreArray()
        ' A non-empty AnoInUseDef wins and also overwrites AnoInUse. Otherwise the combo just
        ' shows the AnoInUse already in place. Either way the year is set before SetContribuciones
        ' runs.
        If AnoInUseDef <> "" Then
            ComboBox1.Text = AnoInUseDef
            AnoInUse = AnoInUseDef
        Else
            ComboBox1.Text = AnoInUse
        End If
        ComboBox1.Enabled = True
        SetContribuciones()
        ' The grids are hidden only after SetContribuciones, so the form opens on Panel1 alone.
        ug1.Visible = False
        ug2.Visible = False
        FlagStart = False
        ' ReSize1 is enabled from handle creation until this point, which covers the whole setup
        ' in Shown.
        ReSize1.Enabled = False
    End Sub
    ''' <summary>
    ''' Load runs before Shown, so SetDetailGridForDed is called once, before the layout and year
    ''' setup in Shown.
    ''' </summary>
    Private Sub _Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized
        SetDetailGridForDed()

    End Sub
    ''' <summary>
    ''' CMTot holds the saved grouping as 1 to 4, which maps to rbD1 to rbD4. A value of 0 means
    ''' none has been saved yet.
    ''' </summary>
    Private Sub SetContribuciones()

        Cp = 1
        ' On first use the code picks rbD1, writes 1 back and saves the company data, so later
        ' openings take the Else branch instead.
        If FilesDef.Compdata.CMTot = 0 Then
            rbD1.Checked = True
            FilesDef.Compdata.CMTot = 1
            Call FilesDef.CompdataXmlSaveNormal()
        Else
            ' For 1 only the radio button is checked and no list is loaded. For 2, 3 and 4 the
            ' matching Fill routine runs right after its button is checked.
            If FilesDef.Compdata.CMTot = 1 Then
                rbD1.Checked = True
            End If
            If FilesDef.Compdata.CMTot = 2 Then
                rbD2.Checked = True
                FillDep()
            End If
            If FilesDef.Compdata.CMTot = 3 Then
                rbD3.Checked = True
                FillProy()
            End If
            ' A CMTot outside 0 to 4 checks no button and loads no list, yet the panel is still
            ' shown below.
            If FilesDef.Compdata.CMTot = 4 Then
                rbD4.Checked = True
                FillCat()
            End If
        End If
        ' BringToFront lifts Panel1 over ug1 and ug2, which share its position. Focus then gives
        ' it the keyboard, and KeyPreview still lets the form see keys first.
        Panel1.Visible = True
        Panel1.BringToFront()
        Panel1.Focus()

    End Sub


End Class
