' Stand-in for Gnostice PDFOne .NET (Gnostice.PDFOne.PDFPrinter): the printer component that holds
' the open document. There is no printer here: Print writes the finished document as a PDF file.
Namespace Gnostice.PDFOne.PDFPrinter

    Public Class PDFPrinter
        Inherits System.ComponentModel.Component

        Public Property Document As CstPDFDoc
        Public ReadOnly Property PrintOptions As New PDFPrintOptions(Me)

        ''' <summary>Opens a new document from the template file (all its pages; one blank Letter page if none).</summary>
        Public Sub LoadDocument(ByVal fileName As String)
            CloseDocument()
            Document = New CstPDFDoc(fileName)
        End Sub

        ''' <summary>"Prints" the open document: writes it as a PDF file.</summary>
        Public Sub Print(ByVal fileName As String)
            Document.Save(fileName)
        End Sub

        Public Sub CloseDocument()
            If Document IsNot Nothing Then Document.Close()
            Document = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then CloseDocument()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class PDFPrintOptions
        Public ReadOnly Property DefaultPageSettings As PDFPageSettings

        Friend Sub New(ByVal impresora As PDFPrinter)
            DefaultPageSettings = New PDFPageSettings(impresora)
        End Sub
    End Class

    Public Class PDFPageSettings
        Private ReadOnly impresora As PDFPrinter
        Private apaisado As Boolean

        Friend Sub New(ByVal impresora As PDFPrinter)
            Me.impresora = impresora
        End Sub

        ''' <summary>True turns the open document's pages to landscape.</summary>
        Public Property Landscape As Boolean
            Get
                Return apaisado
            End Get
            Set(ByVal value As Boolean)
                apaisado = value
                If value AndAlso impresora.Document IsNot Nothing Then impresora.Document.SetLandscape()
            End Set
        End Property
    End Class

End Namespace
