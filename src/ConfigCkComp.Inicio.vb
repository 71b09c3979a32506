Imports System.Drawing.Printing
Imports Ionic.Zip
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports System.Security.Cryptography
Imports System.Text.Json
Imports System.Data.SqlServerCe

Partial Public Class ConfigCkComp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' HandleCreated fires before Load and Shown, so ReSize1 stays enabled for the whole startup
    ''' until Shown switches it off.
    ''' </summary>
    Private Sub ConfigCkComp_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        Me.ReSize1.Enabled = True
    End Sub

    Private Sub ConfigCkComp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        UseForm = "ConfCkCompr"
        ' Both font sets and the label array are loaded before the layout is chosen, whichever
        ' layout cuy selects.
        GetFuenteCks()
        GetFuenteComprobantes()
        CreateLabelArray()
        ' Any cuy above 1 falls back to 0, so cuy = 2 opens the cheque layout. A negative cuy
        ' passes neither test below, and no default layout is set.
        If cuy > 1 Then
            cuy = 0
        End If
        If cuy = 0 Then
            SetChequesDefault()
        End If
        If cuy = 1 Then
            SetComprobantesDefault()
        End If
        ' ReSize1 is disabled only after the chosen layout has loaded its fields and saved values.
        Me.ReSize1.Enabled = False
        Variables.FlagStart = False
    End Sub

    Private Sub ConfigCkComp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FlagStart = True
        Me.WindowState = FormWindowState.Maximized
        PanelMainCKs.Left = 3
        PanelMainCKs.Top = Label38.Top + 10
        ' The receipt panel takes the cheque panel's exact position, so the two overlap, and the
        ' Visible flag set by the default routines decides which one shows.
        PanelMainComprobantes.Location = New Drawing.Point(PanelMainCKs.Left, PanelMainCKs.Top)
        '----------CHEQUES
        PanelCk.Top = 41
        PanelCk.Left = 16
        PanelTal1.Top = 41
        PanelTal1.Left = 16
        ' The border panel sits 2 pixels up and left of its content panel: 16,41 gives 14,39. The
        ' same offset is used for PanelB2.
        PanelB1.Left = PanelCk.Left - 2
        PanelB1.Top = PanelCk.Top - 2
        '----------COMPROBANTES
        PanelTal2.Top = 41
        PanelTal2.Left = 16
        PanelCompr.Top = 41
        PanelCompr.Left = 16
        PanelB2.Left = PanelCompr.Left - 2
        PanelB2.Top = PanelCompr.Top - 2
    End Sub

    ''' <summary>
    ''' The ub8 caption names the other layout. Ln, Lm and Lz are reset and the first radio buttons
    ''' are checked before the field configuration loads, and the saved cheque is applied after
    ''' that.
    ''' </summary>
    Private Sub SetChequesDefault()
        ub8.Text = "Configurar Comprobantes"
        ub17.BringToFront()
        PanelMainCKs.Visible = True
        Ln = 0
        Lm = 0
        Lz = 0
        rbc1.Checked = True
        rb1.Checked = True
        LoadCKCamposConf()
        LoadSavedCheck()
    End Sub

    ''' <summary>
    ''' Only Ln is reset here, so Lm and Lz keep whatever values they had before. The field
    ''' configuration loads before the saved receipt, as it does for cheques.
    ''' </summary>
    Private Sub SetComprobantesDefault()
        ub8.Text = "Configurar Cheques"
        ub17.BringToFront()
        PanelMainComprobantes.Visible = True
        Ln = 0
        LoadComprobanteCamposConf()
        LoadSavedComprobante()
    End Sub

End Class
