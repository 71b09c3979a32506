Option Strict Off
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim Ccol As Boolean = False
    ''' <summary>
    ''' CDF and CoDF each hold five entries, since a VB array declared with bound 4 has indices 0
    ''' through 4.
    ''' </summary>
    Dim CDF(4) As Decimal
    Dim CoDF(4) As String
    Dim TipoNomina As Boolean = False
    Dim FCol(19) As String
    Dim vlc(40) As String
    Dim vlr(38) As String
    Dim vlp(3) As String
    ''' <summary>
    ''' Twelve bytes, indices 0 through 11.
    ''' </summary>
    Dim cPagId(11) As Byte
    Dim LastModifiedOriginalPago As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form is disposed in Finally, so it still runs if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
