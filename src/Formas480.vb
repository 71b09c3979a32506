Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Formas480
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class cleanup still runs even if disposing the
        ' components container throws.
        Try
            ' Managed components are released only on an explicit Dispose call, when disposing is
            ' True, and only if the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label10 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lbP1 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents ub29 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel17 As Panel
    Friend WithEvents ug8 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ug9 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents tbNumLDer19 As TextBox
    Friend WithEvents ub42 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbNumLIzq19 As TextBox
    Friend WithEvents tbNombre19 As TextBox
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents Label123 As Label
    Friend WithEvents ub43 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tbNumConf19 As TextBox
    Friend WithEvents Label124 As Label
    Friend WithEvents Panel18 As Panel
    Friend WithEvents rbL1 As RadioButton
    Friend WithEvents rbL2 As RadioButton
    Friend WithEvents rbL4 As RadioButton
    Friend WithEvents rbL3 As RadioButton
    Friend WithEvents Label125 As Label
    Friend WithEvents Label126 As Label
    Friend WithEvents Label127 As Label
    Friend WithEvents Label131 As Label
    Friend WithEvents Label115 As Label
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Panel20 As Panel
    Friend WithEvents lbEmpMostrar As Label
    Friend WithEvents ub26 As Infragistics.Win.Misc.UltraButton

    Private Fe As String

    Private rc As String
    '15 Declarar varibles publicas para definir la primera y ultima fecha del mes a consultar
    Public Ds, Df As String
    ''' <summary>
    ''' These are public fields, so any code that holds this form instance can read or set them
    ''' directly.
    ''' </summary>
    Public Tot, Dt As Decimal
    ''' <summary>
    ''' Field initializers run in the order they are declared, before the constructor body, so
    ''' dataTable already exists when row is created from it below; moving row above this line would
    ''' throw a NullReferenceException.
    ''' </summary>
    Dim dataTable As New DataTable("")
    Dim dTable As New DataTable("")
    Dim row As DataRow = dataTable.NewRow
    Dim Flg, Pan As Boolean
    ''' <summary>
    ''' A Byte holds only 0 to 255, so any count stored here that goes past 255 overflows.
    ''' </summary>
    Dim Cp, CCopias As Byte
    Private v As String
    ''' <summary>
    ''' These are declared As Object, so members called on them are resolved at run time through
    ''' late binding, and misspelled members fail only when that line runs.
    ''' </summary>
    Private oExcel As Object
    Private oBook As Object
    Private oSheet As Object
    Private cy1 As Integer
    Private cy2 As Integer
    Private i7 As Integer
    Private d As String
    Private CodigoEnUso As String
    Private SNumCRE As String    'variable para guardar el num del CRE, al leerlo al cargar la forma
    Private N1, N2, N3, N4 As String
    Private ValServTI, ValServTC, ValServRI, ValServRC As String
    Private formType As String
    Private fullPath As String

    ''' <summary>
    ''' The form type is read from Variables.Flag once, during construction, so Flag must be set
    ''' before the form is created; changing it later does not affect an instance that already
    ''' exists.
    ''' </summary>
    Public Sub New()
        ' Initialize form type based on Flag value
        formType = Get480FormTypeFromFlag(Variables.Flag)
        ' The export file name is derived from formType, so this call has to come after formType
        ' is assigned and before InitializeComponent builds the controls.
        fullPath = DratavioFunctions.GetExport480FileName(formType)

        InitializeComponent()
    End Sub
End Class
