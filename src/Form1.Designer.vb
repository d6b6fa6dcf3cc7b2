Partial Class Form1
    Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents data1 As System.Windows.Forms.TextBox
    Friend WithEvents properties_button As System.Windows.Forms.Button
    Friend WithEvents status1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents copy_button As System.Windows.Forms.Button
    Friend WithEvents print_button As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fontsizes As System.Windows.Forms.ComboBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonEncode As System.Windows.Forms.Button
    Friend WithEvents ButtonDecode As System.Windows.Forms.Button
    Friend WithEvents outtext As System.Windows.Forms.TextBox
    Friend WithEvents barcode1 As System.Windows.Forms.TextBox
    Friend WithEvents Pdfnet1 As pdfnet.pdfnet

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.data1 = New System.Windows.Forms.TextBox
        Me.properties_button = New System.Windows.Forms.Button
        Me.status1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.copy_button = New System.Windows.Forms.Button
        Me.print_button = New System.Windows.Forms.Button
        Me.fontsizes = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Label4 = New System.Windows.Forms.Label
        Me.outtext = New System.Windows.Forms.TextBox
        Me.ButtonEncode = New System.Windows.Forms.Button
        Me.ButtonDecode = New System.Windows.Forms.Button
        Me.Pdfnet1 = New pdfnet.pdfnet(Me.components)
        Me.barcode1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data"
        '
        'data1
        '
        Me.data1.AcceptsReturn = True
        Me.data1.AcceptsTab = True
        Me.data1.Location = New System.Drawing.Point(8, 24)
        Me.data1.Multiline = True
        Me.data1.Name = "data1"
        Me.data1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.data1.Size = New System.Drawing.Size(456, 64)
        Me.data1.TabIndex = 1
        Me.data1.Text = "0123456789ABC"
        '
        'properties_button
        '
        Me.properties_button.Location = New System.Drawing.Point(480, 212)
        Me.properties_button.Name = "properties_button"
        Me.properties_button.Size = New System.Drawing.Size(88, 24)
        Me.properties_button.TabIndex = 3
        Me.properties_button.Text = "Properties"
        '
        'status1
        '
        Me.status1.Location = New System.Drawing.Point(88, 448)
        Me.status1.Name = "status1"
        Me.status1.Size = New System.Drawing.Size(344, 20)
        Me.status1.TabIndex = 4
        Me.status1.Text = "Ready"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 448)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Status"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'copy_button
        '
        Me.copy_button.Location = New System.Drawing.Point(480, 260)
        Me.copy_button.Name = "copy_button"
        Me.copy_button.Size = New System.Drawing.Size(88, 24)
        Me.copy_button.TabIndex = 6
        Me.copy_button.Text = "Copy"
        '
        'print_button
        '
        Me.print_button.Location = New System.Drawing.Point(480, 300)
        Me.print_button.Name = "print_button"
        Me.print_button.Size = New System.Drawing.Size(88, 24)
        Me.print_button.TabIndex = 7
        Me.print_button.Text = "Print"
        '
        'fontsizes
        '
        Me.fontsizes.Location = New System.Drawing.Point(440, 128)
        Me.fontsizes.Name = "fontsizes"
        Me.fontsizes.Size = New System.Drawing.Size(88, 21)
        Me.fontsizes.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(432, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Font height"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 344)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Decoded data"
        '
        'outtext
        '
        Me.outtext.Location = New System.Drawing.Point(8, 360)
        Me.outtext.Multiline = True
        Me.outtext.Name = "outtext"
        Me.outtext.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.outtext.Size = New System.Drawing.Size(448, 72)
        Me.outtext.TabIndex = 11
        '
        'ButtonEncode
        '
        Me.ButtonEncode.Location = New System.Drawing.Point(488, 40)
        Me.ButtonEncode.Name = "ButtonEncode"
        Me.ButtonEncode.Size = New System.Drawing.Size(96, 24)
        Me.ButtonEncode.TabIndex = 12
        Me.ButtonEncode.Text = "Encode"
        '
        'ButtonDecode
        '
        Me.ButtonDecode.Location = New System.Drawing.Point(480, 384)
        Me.ButtonDecode.Name = "ButtonDecode"
        Me.ButtonDecode.Size = New System.Drawing.Size(104, 24)
        Me.ButtonDecode.TabIndex = 13
        Me.ButtonDecode.Text = "Decode"
        '
        'Pdfnet1
        '
        Me.Pdfnet1.AspectFlag = 0
        Me.Pdfnet1.ByteNumber = 0
        Me.Pdfnet1.Caption = "dBarcode PDF417"
        Me.Pdfnet1.CodeType = pdfnet.pdfnet.bCode.PDF417
        Me.Pdfnet1.Columns = 3
        Me.Pdfnet1.ErrorCode = 0
        Me.Pdfnet1.Flag = False
        Me.Pdfnet1.SecurityLevel = 0
        Me.Pdfnet1.StartMode = 0
        Me.Pdfnet1.Status = ""
        Me.Pdfnet1.String2 = ""
        '
        'barcode1
        '
        Me.barcode1.Font = New System.Drawing.Font("PD3w", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barcode1.Location = New System.Drawing.Point(15, 107)
        Me.barcode1.Multiline = True
        Me.barcode1.Name = "barcode1"
        Me.barcode1.Size = New System.Drawing.Size(416, 227)
        Me.barcode1.TabIndex = 14
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 469)
        Me.Controls.Add(Me.barcode1)
        Me.Controls.Add(Me.outtext)
        Me.Controls.Add(Me.status1)
        Me.Controls.Add(Me.data1)
        Me.Controls.Add(Me.ButtonDecode)
        Me.Controls.Add(Me.ButtonEncode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.fontsizes)
        Me.Controls.Add(Me.print_button)
        Me.Controls.Add(Me.copy_button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.properties_button)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "PDF417 Font Kit .NET demo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
