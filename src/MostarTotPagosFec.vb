Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MostarTotPagosFec
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form dispose its window handle and child controls even when
        ' disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' are left alone; components stays Nothing if nothing was ever assigned to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents UltraButton3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ck18 As CheckBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can update the progress
    ''' bar and labels without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Public, so another form holding this instance can read or set it directly; it stays Nothing
    ''' until code assigns it.
    ''' </summary>
    Public Ds As String ' confitma si los totales de costos y ventas coinciden
    ''' <summary>
    ''' Tot and Dt are public and start at zero on each new form instance.
    ''' </summary>
    Public Tot As Decimal
    Public Dt As Decimal
    ''' <summary>
    ''' Each form instance gets its own empty tables; both carry the table name "Totales", so code
    ''' tells them apart by field rather than by that name.
    ''' </summary>
    Dim dataTable As DataTable = New DataTable("Totales")
    Dim dataTable2 As DataTable = New DataTable("Totales")
    ''' <summary>
    ''' Dim at class level makes these private; all four start as Nothing.
    ''' </summary>
    Dim Nn, Ni, Np, Nm As String
    ''' <summary>
    ''' Field initializers run when the instance is created, before the constructor calls
    ''' InitializeComponent, so these three values are read once per form and do not follow later
    ''' changes.
    ''' </summary>
    Private c1 As Byte = FilesDef.Compdata.UnaCol
    Private c2 As Byte = FilesDef.Compdata.DosCol
    Private c3 As Byte = FilesDef.Compdata.TreCol
    ''' <summary>
    ''' Starts empty for every new form, so entries never carry over between openings of the screen.
    ''' </summary>
    Private FecPagoList As New List(Of String)()

    ''' <summary>
    ''' InitializeComponent must run first here; until it does every control field above is Nothing,
    ''' and any code touching them would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
