' Stand-in for gCursorLib (gCursor, TextShadower): a component whose MakeCursor() draws gText in gFont and
' gTextColor into a bitmap (its width a multiple of 8: Mono's X11 cursor code reads each row in whole bytes and
' fails on any other width) and turns it into the drag cursor that its gCursor property returns. The other
' g* settings are kept as set; of them only gTextAutoFit, gHotSpot, gShowTextBox and gTextShadow change the drawing.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace gCursorLib

    Public Class gCursor
        Inherits Component

        Public Enum eEffect
            None
            Copy
            No
            gOutline
        End Enum

        Public Enum eScrolling
            gBox1
        End Enum

        Public Enum eTextAutoFit
            DrawText
            gBestFit
            RedimForm
        End Enum

        Public Enum eTextFade
            gBackwardRight
        End Enum

        Public Enum eType
            gText
            gImage
        End Enum

        Public Property gBlackBitBack As Boolean
        Public Property gBoxShadow As Boolean
        Public Property gCursorImage As Bitmap
        Public Property gEffect As eEffect
        Public Property gFont As Font = New Font("Arial", 10.0!)
        Public Property gHotSpot As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property gIBTransp As Integer
        Public Property gITransp As Integer
        Public Property gImage As Image
        Public Property gImageBorderColor As Color
        Public Property gImageBox As Size = New Size(75, 56)
        Public Property gImageBoxColor As Color
        Public Property gScrolling As eScrolling
        Public Property gShowImageBox As Boolean
        Public Property gShowTextBox As Boolean
        Public Property gTBTransp As Integer
        Public Property gTTransp As Integer
        Public Property gText As String = ""
        Public Property gTextAlignment As ContentAlignment = ContentAlignment.TopCenter
        Public Property gTextAutoFit As eTextAutoFit
        Public Property gTextBorderColor As Color = Color.Black
        Public Property gTextBox As Size = New Size(100, 30)
        Public Property gTextBoxColor As Color = Color.White
        Public Property gTextColor As Color = Color.Black
        Public Property gTextFade As eTextFade
        Public Property gTextMultiline As Boolean
        Public Property gTextShadow As Boolean
        Public Property gTextShadowColor As Color = Color.Black
        Public Property gTextShadower As TextShadower
        Public Property gType As eType

        Private Hecho As Cursor

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ' The cursor MakeCursor built; the system "no" cursor while gEffect is No.
        Public ReadOnly Property gCursor As Cursor
            Get
                If gEffect = eEffect.No Then Return Cursors.No
                Return If(Hecho, Cursors.Default)
            End Get
        End Property

        Public Sub MakeCursor()
            Dim texto = If(gText, "")
            Dim fuente = If(gFont, New Font("Arial", 10.0!))
            Dim medida As SizeF
            Using b As New Bitmap(1, 1), g = Graphics.FromImage(b)
                medida = g.MeasureString(texto, fuente)
                ' gBestFit shrinks the font until the text fits gTextBox.
                If gTextAutoFit = eTextAutoFit.gBestFit Then
                    ' The font shrinks one point at a time and never goes below 4 points, so text
                    ' that does not fit at 4 points is drawn larger than gTextBox.
                    While fuente.Size > 4 AndAlso (medida.Width > gTextBox.Width OrElse medida.Height > gTextBox.Height)
                        fuente = New Font(fuente.FontFamily, fuente.Size - 1, fuente.Style)
                        medida = g.MeasureString(texto, fuente)
                    End While
                End If
            End Using
            Dim ancho = Math.Min(255, Math.Max(1, CInt(Math.Ceiling(medida.Width)) + 2))
            Dim alto = Math.Min(255, Math.Max(1, CInt(Math.Ceiling(medida.Height)) + 2))
            If gShowTextBox OrElse gTextAutoFit = eTextAutoFit.gBestFit Then ancho = Math.Min(255, Math.Max(ancho, gTextBox.Width)) : alto = Math.Min(255, Math.Max(alto, gTextBox.Height))
            ' Widths are rounded up to a multiple of 8 and capped at 248, and heights at 255, so
            ' longer text is clipped. For example, text measuring 60.3 pixels gives 61 + 2 = 63,
            ' then 64.
            ancho = Math.Min(248, ((ancho + 7) \ 8) * 8)
            Using bmp As New Bitmap(ancho, alto, PixelFormat.Format32bppArgb)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.Transparent)
                    If gShowTextBox Then
                        Using br As New SolidBrush(gTextBoxColor) : g.FillRectangle(br, 0, 0, ancho - 1, alto - 1) : End Using
                        Using p As New Pen(gTextBorderColor) : g.DrawRectangle(p, 0, 0, ancho - 1, alto - 1) : End Using
                    End If
                    If gTextShadow Then
                        Using br As New SolidBrush(gTextShadowColor) : g.DrawString(texto, fuente, br, 2, 2) : End Using
                    End If
                    Using br As New SolidBrush(gTextColor) : g.DrawString(texto, fuente, br, 1, 1) : End Using
                End Using
                Dim viejo = Hecho
                Hecho = CrearCursor(bmp, PuntoCaliente(gHotSpot, ancho, alto))
                If viejo IsNot Nothing Then viejo.Dispose()
            End Using
        End Sub

        Private Shared Function PuntoCaliente(a As ContentAlignment, ancho As Integer, alto As Integer) As Point
            Dim x = 0, y = 0
            If (a And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then x = ancho \ 2
            If (a And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then x = ancho - 1
            If (a And (ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight)) <> 0 Then y = alto \ 2
            If (a And (ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight)) <> 0 Then y = alto - 1
            Return New Point(x, y)
        End Function

        ' A .cur file (32-bit colour image with its AND mask) written in memory, which Cursor reads on any platform.
        Private Shared Function CrearCursor(bmp As Bitmap, caliente As Point) As Cursor
            Dim w = bmp.Width, h = bmp.Height
            Dim filaMascara = ((w + 31) \ 32) * 4
            Dim tamano = 40 + w * h * 4 + filaMascara * h
            Dim ms As New MemoryStream()
            Dim bw As New BinaryWriter(ms)
            bw.Write(CShort(0)) : bw.Write(CShort(2)) : bw.Write(CShort(1))
            bw.Write(CByte(w)) : bw.Write(CByte(h)) : bw.Write(CByte(0)) : bw.Write(CByte(0))
            bw.Write(CShort(caliente.X)) : bw.Write(CShort(caliente.Y)) : bw.Write(tamano) : bw.Write(22)
            bw.Write(40) : bw.Write(w) : bw.Write(h * 2) : bw.Write(CShort(1)) : bw.Write(CShort(32))
            bw.Write(0) : bw.Write(w * h * 4 + filaMascara * h) : bw.Write(0) : bw.Write(0) : bw.Write(0) : bw.Write(0)
            For y = h - 1 To 0 Step -1
                For x = 0 To w - 1
                    bw.Write(bmp.GetPixel(x, y).ToArgb())
                Next
            Next
            For y = h - 1 To 0 Step -1
                Dim fila(filaMascara - 1) As Byte
                For x = 0 To w - 1
                    If bmp.GetPixel(x, y).A < 128 Then fila(x \ 8) = fila(x \ 8) Or CByte(&H80 >> (x Mod 8))
                Next
                bw.Write(fila)
            Next
            bw.Flush()
            ms.Position = 0
            Return New Cursor(ms)
        End Function
    End Class

    ' Text with a drop shadow, handed to gCursor by the designer; it only keeps its settings.
    Public Class TextShadower
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Blur As Single
        Public Property Font As Font
        Public Property Offset As PointF
        Public Property Padding As Padding
        Public Property ShadowColor As Color = Color.Black
        Public Property ShadowTransp As Integer
        Public Property Text As String = ""
        Public Property TextColor As Color = Color.Black
    End Class

End Namespace
