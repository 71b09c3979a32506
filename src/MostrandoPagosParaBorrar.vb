Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports MySqlConnector
Imports nsoftware.InQB
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MostrandoPagosParaBorrar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base class dispose even if releasing the components container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), and only
            ' if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal always runs last, after the form's own components are released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents UltraGridBagLayoutPanel1 As UltraGridBagLayoutPanel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ub03 As UltraButton
    Friend WithEvents ub02 As UltraButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ub04 As UltraButton
    Friend WithEvents UltraGrid1 As UltraGrid
    Friend WithEvents ub01 As UltraButton
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ub05 As UltraButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents mFecIng As MaskedTextBox
    Friend WithEvents ub07 As UltraButton
    Friend WithEvents ub06 As UltraButton
    Friend WithEvents Label4 As Label

    Dim FB As String
    Private TTr As Boolean = False
    ''' <summary>
    ''' Declared without a size, so the array is Nothing until it is assigned or ReDim'd.
    ''' </summary>
    Dim TotBal() As String
    Dim FechaEnUso As String
    ''' <summary>
    ''' Like TotBal, this array is Nothing until sized.
    ''' </summary>
    Dim ae() As Boolean
    ''' <summary>The column flags of ShowPagos: the same array as ae.</summary>
    Private ReadOnly Property MostrarCol As Boolean()
        Get
            Return ae
        End Get
    End Property
    Dim Flaga As Boolean
    ''' <summary>
    ''' Both tables are created once for each form instance, and their names are fixed here.
    ''' </summary>
    Dim dataTable As New DataTable("Mostrar Pagos Borrar")
    Dim dataTable2 As New DataTable("Detalle")
    ''' <summary>
    ''' No reader is open until one is assigned; it starts as Nothing.
    ''' </summary>
    Dim reader As MySqlDataReader = Nothing
    ''' <summary>
    ''' Both counters start at zero on every new instance of the form.
    ''' </summary>
    Dim TotalRegGlobal As Integer = 0
    Dim ProcesadosGlobal As Integer = 0

    ''' <summary>
    ''' Field initializers run before this body, so the tables exist before InitializeComponent
    ''' creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
