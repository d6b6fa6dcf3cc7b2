''' <summary>
''' Stand-in for the outside pdfnet barcode component, which can't be had here. It holds only the
''' members that testv calls and hands the PDF417 work to ZXing.Net. The barcode text has one line
''' per row of the symbol; each character is a hexadecimal digit for four modules, most
''' significant bit first, 1 a bar.
''' </summary>
Public Class pdfnet
    Inherits Component

    Public Enum bCode
        PDF417
    End Enum

    ' Pixels of a module, a row and the quiet zone in the image that BarDecode rebuilds.
    Private Const ModulePixels As Integer = 2
    Private Const RowPixels As Integer = 6
    Private Const QuietPixels As Integer = 16

    Public Property AspectFlag As Integer
    Public Property ByteNumber As Integer
    Public Property Caption As String = ""
    Public Property CodeType As bCode
    Public Property Columns As Integer
    Public Property ErrorCode As Integer
    Public Property Flag As Boolean
    Public Property SecurityLevel As Integer
    Public Property StartMode As Integer
    Public Property Status As String = ""
    Public Property String2 As String = ""

    Public Sub New(container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>Encodes Caption; "" with ErrorCode above 0 and the reason in Status where it fails.</summary>
    Public Function Barcode() As String
        Dim hints As New Dictionary(Of EncodeHintType, Object)
        hints(EncodeHintType.MARGIN) = 0
        hints(EncodeHintType.PDF417_ASPECT_RATIO) = 1
        hints(EncodeHintType.ERROR_CORRECTION) = SecurityLevel
        hints(EncodeHintType.PDF417_DIMENSIONS) = New Internal.Dimensions(Columns, Columns, 3, 90)
        Dim m As BitMatrix
        Try
            Dim writer As New PDF417Writer
            m = writer.encode(Caption, BarcodeFormat.PDF_417, 0, 0, hints)
            ' ZXing turns a symbol taller than wide on its side unless a tall image is asked for.
            If m.Width <> 17 * (Columns + 4) + 1 Then m = writer.encode(Caption, BarcodeFormat.PDF_417, 0, 1, hints)
        Catch ex As Exception
            Return Fail(1, ex.Message)
        End Try
        Dim lines As New List(Of String)
        For y As Integer = 0 To m.Height - 1
            Dim line As String = ""
            For x As Integer = 0 To m.Width - 1 Step 4
                Dim digit As Integer = 0
                For b As Integer = 0 To 3
                    If x + b < m.Width AndAlso m(x + b, y) Then digit = digit Or (8 >> b)
                Next
                line &= Hex(digit)
            Next
            lines.Add(line)
        Next
        ErrorCode = 0
        Status = "PDF417: " & m.Height & " rows, " & Columns & " columns"
        Return String.Join(vbCrLf, lines)
    End Function

    ''' <summary>Reads barcode text back into its data; "" with ErrorCode above 0 where it can't.</summary>
    Public Function BarDecode(text As String) As String
        Dim lines() As String = text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        If lines.Length = 0 Then Return Fail(2, "No barcode text to decode")
        Dim width As Integer = 2 * QuietPixels + lines.Max(Function(l) l.Length) * 4 * ModulePixels
        Dim height As Integer = 2 * QuietPixels + lines.Length * RowPixels
        Dim pixels(width * height - 1) As Byte
        For i As Integer = 0 To pixels.Length - 1
            pixels(i) = 255
        Next
        Try
            For row As Integer = 0 To lines.Length - 1
                For col As Integer = 0 To lines(row).Length - 1
                    Dim digit As Integer = Convert.ToInt32(lines(row)(col).ToString(), 16)
                    For b As Integer = 0 To 3
                        If (digit And (8 >> b)) = 0 Then Continue For
                        For y As Integer = 0 To RowPixels - 1
                            For x As Integer = 0 To ModulePixels - 1
                                pixels((QuietPixels + row * RowPixels + y) * width + QuietPixels + (col * 4 + b) * ModulePixels + x) = 0
                            Next
                        Next
                    Next
                Next
            Next
        Catch ex As System.FormatException
            Return Fail(2, "Not barcode text: " & ex.Message)
        End Try
        Dim source As New RGBLuminanceSource(pixels, width, height, RGBLuminanceSource.BitmapFormat.Gray8)
        Dim result As Result = New PDF417Reader().decode(New BinaryBitmap(New HybridBinarizer(source)))
        If result Is Nothing Then Return Fail(2, "No PDF417 symbol found in the barcode text")
        ErrorCode = 0
        Status = "Decoded " & result.Text.Length & " characters"
        Return result.Text
    End Function

    ''' <summary>Shows a modal dialog with a PropertyGrid on this component.</summary>
    Public Sub Properties()
        Using dialog As New Form, grid As New PropertyGrid, close As New Button
            grid.SelectedObject = Me
            grid.Dock = DockStyle.Fill
            close.Text = "Close"
            close.Dock = DockStyle.Bottom
            close.DialogResult = DialogResult.OK
            dialog.Text = "pdfnet properties"
            dialog.Controls.Add(grid)
            dialog.Controls.Add(close)
            dialog.AcceptButton = close
            dialog.ShowDialog()
        End Using
    End Sub

    Private Function Fail(code As Integer, reason As String) As String
        ErrorCode = code
        Status = reason
        Return ""
    End Function
End Class
