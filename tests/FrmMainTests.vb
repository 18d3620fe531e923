Imports System.IO

''' <summary>
''' The xUnit collection keeps these tests from running alongside each other, since they share the
''' open forms, the dialog-answering timer and the PRINTER environment variable.
''' </summary>
<Collection("Forms")>
Public Class FrmMainTests

    <Fact>
    Public Sub StartsWithSixPatchesAndPatchTSelected()
        Using form As frmMain = StartForm()
            Assert.Equal("Galtarix Separator Sheet Utility", form.Text)
            ' The list holds six names in this order, with Patch T first, and PatchNone is not
            ' offered.
            Assert.Equal({"Patch T", "Patch I", "Patch II", "Patch III", "Patch IV", "Patch VI"}, form.cboPatch.Items.Cast(Of String)())
            Assert.Equal("Patch T", form.cboPatch.SelectedItem)
            Assert.Equal("For Help, press F1", form.statusLabel.Text)
        End Using
    End Sub

    ' Both feeds draw the chosen patch, read along a line across its bars.
    <Fact>
    Public Sub PreviewDrawsChosenPatchForBothFeeds()
        Using answerer As New DialogAnswerer(), form As frmMain = StartForm()
            form.cboPatch.SelectedItem = "Patch II"
            Dim dark As Boolean(,) = DarkPixels(RenderSheet(form))
            ' Bars reads a line of 100 pixels, here straight down from (400, 100), and the next
            ' line reads across from (100, 600); "WNNW" means wide, narrow, narrow, wide, where a
            ' wide run is at least 14 page units.
            Assert.Equal("WNNW", Bars(dark, New Point(400, 100), New Size(0, 1), 100))
            Assert.Equal("WNNW", Bars(dark, New Point(100, 600), New Size(1, 0), 100))
            ' Drawing a valid patch raises no dialog.
            Assert.Empty(answerer.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub BarcodeIsDrawnForCaptionOnly()
        Using answerer As New DialogAnswerer(), form As frmMain = StartForm()
            ' The dark-pixel count of the sheet before any caption is the baseline for both checks
            ' below.
            Dim blank As Integer = CountDark(form)
            ' LeaveBarcodeBox raises the lost-focus event, which is what hands the box's text to
            ' the barcode control.
            LeaveBarcodeBox(form, "0123456")
            Assert.Equal("0123456", form.barcode.Caption)
            ' A drawn barcode adds at least 2000 dark pixels to the sheet.
            Assert.InRange(CountDark(form), blank + 2000, Integer.MaxValue)
            LeaveBarcodeBox(form, "")
            ' An empty caption brings the count back to the exact baseline, so nothing is drawn
            ' for it.
            Assert.Equal(blank, CountDark(form))
            Assert.Empty(answerer.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub BarcodeThatUpcECannotEncodeGivesItsMessageOnce()
        Using answerer As New DialogAnswerer(), form As frmMain = StartForm()
            ' "12ab" has letters and only four characters, so the UPC-E writer rejects it when the
            ' picture is drawn.
            LeaveBarcodeBox(form, "12ab")
            RenderSheet(form)
            RenderSheet(form)
            ' Two renders still give a single message, so the error is not reported again on each
            ' redraw.
            Assert.Equal(1, answerer.Texts.Count)
            Assert.Contains("7 or 8 digits", answerer.Texts(0))
        End Using
    End Sub

    ' The print dialog, then one sheet to the printer.
    <Fact>
    Public Sub PrintSendsOneSheetAfterTheDialog()
        Using answerer As New DialogAnswerer(), form As frmMain = StartForm()
            Dim printed As Integer = 0
            ' The preview draws through the same document, so only pages sent to a real printer
            ' are counted.
            AddHandler form.printDocument.PrintPage, Sub(sender, e)
                                                         If Not form.printDocument.PrintController.IsPreview Then printed += 1
                                                     End Sub
            form.cmdPrint.PerformClick()
            ' The one dialog text recorded is the print dialog, accepted by the answerer.
            Assert.Equal(1, answerer.Texts.Count)
            Assert.Equal(1, printed)
        End Using
    End Sub

    <Fact>
    Public Sub PrintSetupOkDrawsThePreviewAgain()
        Using answerer As New DialogAnswerer(), form As frmMain = StartForm()
            Dim renders As Integer = 0
            AddHandler form.printDocument.BeginPrint, Sub() renders += 1
            ' The form begins its first preview render after showing, so the test waits for it
            ' before the count matters.
            While renders = 0
                Application.DoEvents()
            End While
            form.mnuPrintSetup.PerformClick()
            ' Lets the redraw queued after the setup dialog run before counting.
            Application.DoEvents()
            Assert.Equal(1, answerer.Texts.Count)
            Assert.Equal(2, renders)
        End Using
    End Sub

    ' No warning for the 600 dpi printer; one for a default printer under 600 dpi.
    <Fact>
    Public Sub WarnsOnceWhenTheDefaultPrinterIsUnder600Dpi()
        Using answerer As New DialogAnswerer(), form As frmMain = StartForm()
            RenderSheet(form)
            Assert.Empty(answerer.Texts)
        End Using
        ' Mono takes the default printer from PRINTER; this one reports 300 dpi, as the expected
        ' message shows.
        Environment.SetEnvironmentVariable("PRINTER", "GaltarixLow")
        Try
            Using answerer As New DialogAnswerer(), form As frmMain = StartForm()
                RenderSheet(form)
                ' A second render must not add a second warning.
                RenderSheet(form)
                Assert.Equal({String.Format(Galtarix.SepSheet.My.Resources.strWarnPrinterDpi, 300)}, answerer.Texts)
            End Using
        Finally
            ' Clears the override so later tests see the usual default printer again.
            Environment.SetEnvironmentVariable("PRINTER", Nothing)
            ' Mono reads the default printer again when it lists the printers.
            Dim printers As PrinterSettings.StringCollection = PrinterSettings.InstalledPrinters
        End Try
    End Sub

    <Fact>
    Public Sub HelpPageIsShippedBesideTheProgram()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        ' The help page must be copied into a help folder beside the test binaries.
        Assert.True(File.Exists(Path.Combine(folder, "help", "index.html")))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Using answerer As New DialogAnswerer(), form As frmMain = StartForm()
            form.mnuHelpAbout.PerformClick()
            Dim text As String = answerer.Texts.Single()
            Assert.Contains(GetType(frmMain).Assembly.GetName().Version.ToString(), text)
            ' The placeholder must be replaced in the About text, not shown as written.
            Assert.DoesNotContain("{ProductVersion}", text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Using form As frmMain = StartForm()
            form.mnuFileExit.PerformClick()
            ' Exit closes the form, and closing a shown form disposes it.
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    Private Function CountDark(ByVal form As frmMain) As Integer
        Return DarkPixels(RenderSheet(form)).Cast(Of Boolean)().Count(Function(d) d)
    End Function

End Class
