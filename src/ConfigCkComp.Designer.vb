Partial Class ConfigCkComp
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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


    Private TextAutoFit As gCursorLib.gCursor.eTextAutoFit = gCursorLib.gCursor.eTextAutoFit.RedimForm


    Private WithEvents ScrollTimer As New Timer
    Dim lbNuev(138) As Label
    Dim lbTal1(138) As Label
    Dim lbTal2(138) As Label
    Dim lbCom(138) As Label
    Private dlg As New FontDialog


End Class
