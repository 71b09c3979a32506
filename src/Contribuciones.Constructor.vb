Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Drawing.Printing
Imports System.IO.Compression
Imports System.Net.Mail
Imports Ionic.Zip
Partial Public Class Contribuciones
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private dataTable As New DataTable("")
    Private dataTable2 As New DataTable("")
    ''' <summary>
    ''' Created during field initialization, while dataTable has no columns yet; NewRow returns a
    ''' detached row that belongs to no table until it is added.
    ''' </summary>
    Private row As DataRow = dataTable.NewRow()
    ''' <summary>
    ''' Mss(3) holds four strings, indexes 0 through 3.
    ''' </summary>
    Dim FoUso As Byte = 0, Mss(3) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not from
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form always releases its own resources, even if
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
