''' <summary>Each job of Form1, on the window that Main opens, shown and driven by its controls.</summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test starts with a freshly
    ''' constructed form.
    ''' </summary>
    Private ReadOnly form As New testv.Form1

    Public Sub New()
        form.Show()
    End Sub

    ''' <summary>
    ''' Disposing the shown form closes it, so it drops out of Application.OpenForms before the next
    ''' test's dialog scan.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>A control of the form by its name, late bound.</summary>
    Private Function Find(name As String) As Object
        ' The result is Object so tests can call Text, Font, PerformClick or SelectedIndex late
        ' bound. Only direct children of the form are searched, and a missing name yields Nothing.
        Return form.Controls(name)
    End Function

    <Fact>
    Public Sub Start_ShowsBarcodeOfInitialDataAtHeight4()
        ' This hex prefix is what the form's first barcode row is expected to begin with at
        ' start-up.
        Assert.StartsWith("FF54", Find("barcode1").Text)
        Assert.Equal(4.0F, Find("barcode1").Font.Size)
        Assert.Contains("rows", Find("status1").Text)
    End Sub

    <Fact>
    Public Sub TypedDataEncodesAndDecodesBack()
        ' Only the data text is set here, so typing alone must re-encode the barcode.
        Find("data1").Text = "Round trip: PDF417, 2026-12-15!"
        Dim barcode As String = Find("barcode1").Text
        Find("ButtonDecode").PerformClick()
        Assert.Equal("Round trip: PDF417, 2026-12-15!", Find("outtext").Text)
        ' Clearing the barcode first makes the check below prove that ButtonEncode rebuilt it.
        Find("barcode1").Text = ""
        Find("ButtonEncode").PerformClick()
        Assert.Equal(barcode, Find("barcode1").Text)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(3000)>
    Public Sub DataThatCantBeEncodedClearsBarcodeAndShowsWhy(length As Integer)
        ' Both the empty text and 3000 characters are expected to fail to encode.
        Find("data1").Text = New String("Z"c, length)
        Assert.Equal("", Find("barcode1").Text)
        Assert.NotEqual("", Find("status1").Text)
        ' "rows" appears only in the status of a successful encode, so its absence shows a failure
        ' reason instead.
        Assert.DoesNotContain("rows", Find("status1").Text)
    End Sub

    <Fact>
    Public Sub FontHeightSetsBarcodeFontSize()
        Find("fontsizes").SelectedIndex = 6
        Assert.Equal(7.0F, Find("barcode1").Font.Size)
    End Sub

    <Fact>
    Public Sub CopyPutsBarcodeOnClipboard()
        Find("copy_button").PerformClick()
        Assert.Equal(Find("barcode1").Text, Clipboard.GetText())
    End Sub

    ''' <summary>Runs handle on the first window besides the form that opens while the timer is on.</summary>
    Private Function WhenDialogOpens(handle As Action(Of Form)) As Timer
        ' The timer's ticks run on the UI thread, and the modal loop of ShowDialog keeps pumping
        ' them, so the handler runs while PerformClick is still blocked.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms
                    If open Is form Then Continue For
                    ' Stopping before handling keeps a later tick from acting on the same dialog
                    ' twice.
                    timer.Stop()
                    handle(open)
                    Exit For
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    <Fact>
    Public Sub PropertiesDialogChangesApplyWhenItCloses()
        Using WhenDialogOpens(
            Sub(dialog)
                Dim component = dialog.Controls.OfType(Of PropertyGrid).Single().SelectedObject
                component.Caption = "Set in the dialog"
                component.Columns = 5
                ' Clicking the accept button ends ShowDialog, which lets the properties click
                ' below return.
                dialog.AcceptButton.PerformClick()
            End Sub)
            Find("properties_button").PerformClick()
        End Using
        Assert.Equal("Set in the dialog", Find("data1").Text)
        Assert.Contains("5 columns", Find("status1").Text)
        Find("ButtonDecode").PerformClick()
        Assert.Equal("Set in the dialog", Find("outtext").Text)
    End Sub

    <Fact>
    Public Sub PrintMakesPdfHoldingBarcodeText()
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        IO.Directory.CreateDirectory(folder)
        Dim before As String() = IO.Directory.GetFiles(folder, "*.pdf")
        Find("data1").Text = "Printed by the test"
        Dim firstRow As String = Find("barcode1").Lines(0)
        ' Closing the window that printing opens lets the click return.
        Using WhenDialogOpens(Sub(message) message.Close())
            Find("print_button").PerformClick()
        End Using
        Dim printed As String = Nothing
        ' The loop waits at most 60 × 0.5 s = 30 s for a new PDF to appear.
        For wait As Integer = 1 To 60
            printed = IO.Directory.GetFiles(folder, "*.pdf").Except(before).FirstOrDefault()
            If printed IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(printed)
        Threading.Thread.Sleep(500)
        ' The "-" argument sends the extracted text to standard output, and the quotes keep a path
        ' with spaces whole.
        Dim pdftotext As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & printed & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Finding the first hex row shows that the PDF holds the barcode as text.
        Assert.Contains(firstRow, pdftotext.StandardOutput.ReadToEnd())
    End Sub
End Class
