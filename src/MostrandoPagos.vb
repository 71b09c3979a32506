Imports MySqlConnector
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MostrandoPagos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses, and each
    ''' field stays Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbExplic As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents UltraGridBagLayoutPanel1 As Infragistics.Win.Misc.UltraGridBagLayoutPanel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ub02 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ub01 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ub04 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub05 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ub06 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub07 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ub08 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lbCant As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label

    Dim FB As String
    Dim TTr As Boolean = False
    Dim TotBal As String()
    Dim FechaEnUso As String
    Dim ae As Boolean()
    ''' <summary>The column flags of ShowPagos: the same array as ae.</summary>
    Private ReadOnly Property ColDesply As Boolean()
        Get
            Return ae
        End Get
    End Property
    Dim Flaga As Boolean
    ''' <summary>
    ''' Both tables are created once per form instance, at construction, with table names "Mostrar
    ''' Pagos" and "Detalle".
    ''' </summary>
    Dim dataTable As New DataTable("Mostrar Pagos")
    Dim dataTable2 As New DataTable("Detalle")
    ''' <summary>
    ''' The reader starts as Nothing and is shared at form level, so any method that opens one
    ''' leaves it visible to the others.
    ''' </summary>
    Dim reader As MySqlDataReader = Nothing

    ''' <summary>
    ''' Field initializers such as the two DataTables run before this body, so they already exist
    ''' when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are only released on an explicit Dispose, when disposing is True, and the
            ' Nothing check covers a form with no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
