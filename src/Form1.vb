''' <summary>
''' Lets the user type data, turns it into barcode text through Pdfnet1, and shows that text in
''' barcode1 in the PD3W font at a chosen size. Load fills the size list with 1 to 10, selects a
''' size and runs the first encode. Typing, changing the size, the properties dialog and the Encode
''' button all rerun doBarcode. Copy, print and Decode then work from barcode1's text, so they use
''' whatever the last doBarcode left there, which is empty after an error.
''' </summary>
Public Class Form1

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    Private bUpdate As Boolean = False

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(My.Forms.Form1)
    End Sub 'Main


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim a As New ArrayList
        For i = 1 To 10
            a.Add(i.ToString)
        Next
        fontsizes.DataSource = a
        ' Index 3 picks the item "4", so the barcode starts at 4 points.
        fontsizes.SelectedIndex = 3

        bUpdate = True
        Pdfnet1.StartMode = 0
        doBarcode()

    End Sub

    Private Sub data1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles data1.TextChanged
        doBarcode()
    End Sub

    Private Sub doBarcode()
        Pdfnet1.Caption = data1.Text
        ' The font is rebuilt only once bUpdate is True; Load and a size change set it, and
        ' nothing shown sets it back to False.
        If bUpdate Then
            Dim f As Font
            Dim fontsize As Single = CSng(fontsizes.SelectedItem)
            f = New Font("PD3W", fontsize, FontStyle.Regular)
            Dim oldFont As Font = barcode1.Font
            barcode1.Font = f
            ' Only the font that barcode1 no longer holds is disposed, so a font still in use is
            ' never freed.
            If barcode1.Font Is f Then oldFont.Dispose() Else f.Dispose()
        End If

        barcode1.Text = Pdfnet1.Barcode()
        ' Any positive ErrorCode blanks the barcode, so copy, print and decode then get an empty
        ' string.
        If (Pdfnet1.ErrorCode > 0) Then
            barcode1.Text = "" ' error, clean up
        End If
        status1.Text = Pdfnet1.Status
    End Sub

    Private Sub properties_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles properties_button.Click
        Pdfnet1.Properties()
        data1.Text = Pdfnet1.Caption
        doBarcode()
    End Sub

    Private Sub fontsizes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontsizes.SelectedIndexChanged
        bUpdate = True
        doBarcode()
    End Sub

    Private Sub print_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print_button.Click
        Try
            PrintDocument1.Print()
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "An error occurred while printing")
        End Try
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim myFont As Font = New Font("PD3W", CSng(fontsizes.SelectedItem), FontStyle.Regular)
        Dim myBrush As Brush = New SolidBrush(Color.Black)
        ' Document units are 1/300 inch, so the point (100, 300) is about a third of an inch from
        ' the left and one inch down.
        e.Graphics.PageUnit = GraphicsUnit.Document
        e.Graphics.DrawString(barcode1.Text, myFont, myBrush, 100, 300)
        myFont.Dispose()
        myBrush.Dispose()
        e.HasMorePages = False
    End Sub

    Private Sub copy_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copy_button.Click
        Clipboard.SetDataObject(barcode1.Text)
    End Sub

    Private Sub ButtonEncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEncode.Click
        doBarcode()
    End Sub

    Private Sub ButtonDecode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDecode.Click
        outtext.Text = Pdfnet1.BarDecode(barcode1.Text)

    End Sub
End Class
