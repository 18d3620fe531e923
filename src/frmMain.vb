' Draws a separator sheet from the patch chosen in cboPatch and the text in txtBarcode, both in
' printPreviewControl and on the printer. Each page is drawn by printDocument_PrintPage, which
' calls PrintPatchCode once for each Orientation. The Portrait call draws bars across the page
' plus the sheet's text and barcode. The Landscape call draws bars down the page with rotated text
' beside them. Changes to the patch, the barcode text or the printer setup invalidate the preview,
' which redraws through the same path. cmdPrint_Click sets m_printing and the page counters around
' Print so PrintPage can tell a real job from a preview, and coordinates are in the printer's
' default hundredths of an inch.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' True only while cmdPrint_Click is inside printDocument.Print, so PrintPage can tell a
	''' printed page from a preview rendering.
	''' </summary>
	Dim m_printing As Boolean = False
	''' <summary>
	''' Set the first time any print job ends, whether preview or real, so the resolution warning
	''' appears at most once per run.
	''' </summary>
	Dim m_bPrinterDPIChecked As Boolean = False
	Dim m_nCurrentPage As Integer = 0
	Dim m_nPageTotal As Integer = 0
    ''' <summary>
    ''' Created once and reused on every page, so each redraw does not build new fonts.
    ''' </summary>
    Dim m_font8 As New Font(g_strFontName, 8.0!)
    Dim m_font10 As New Font(g_strFontName, 10.0!)
    Dim m_font12 As New Font(g_strFontName, 12.0!)
    Dim m_font14 As New Font(g_strFontName, 14.0!)
    Dim m_font16 As New Font(g_strFontName, 16.0!)
    Dim m_font16BoldItalic As New Font(g_strFontName, 16.0!, FontStyle.Bold Or FontStyle.Italic)
	
    Private Const c_strApplicationName As String = "Galtarix Separator Sheet Utility"

    Private Const BARCODE_WIDTH = 400
    Private Const BARCODE_HEIGHT = 50

    Private Delegate Sub PrintDelegate(ByVal text As String, ByVal font As Font, ByRef y As Single)

    Private Class Printer
        Private m_graphics As Graphics
        Private m_position As Single
        ''' <summary>
        ''' Extra gap added below each line, about 4.17 units (2.5 / 0.6), on top of the measured
        ''' text height.
        ''' </summary>
        Private Const m_textPadding As Single = 2.5! / 0.6!

        Public Sub New(ByVal graphics As Graphics, ByVal position As Single)
            Me.m_graphics = graphics
            Me.m_position = position
        End Sub

        ''' <summary>
        ''' Right-aligns text so it ends at m_position, then moves y below it through ByRef so calls
        ''' stack downward.
        ''' </summary>
        Public Sub PrintRight(ByVal text As String, ByVal font As Font, ByRef y As Single)
            Dim size As SizeF = m_graphics.MeasureString(text, font)
            m_graphics.DrawString(text, font, Brushes.Black, m_position - size.Width, y)
            y += size.Height + m_textPadding
        End Sub

        ''' <summary>
        ''' Centres text on m_position. A caller reusing the same y gets lines spaced by height plus
        ''' m_textPadding.
        ''' </summary>
        Public Sub PrintCenter(ByVal text As String, ByVal font As Font, ByRef y As Single)
            Dim size As SizeF = m_graphics.MeasureString(text, font)
            m_graphics.DrawString(text, font, Brushes.Black, m_position - size.Width / 2.0!, y)
            y += size.Height + m_textPadding
        End Sub
    End Class

    Private Enum Orientation
        Portrait
        Landscape
    End Enum

    Public Sub New()
        InitializeComponent()
        barcode.PrinterScaleMode = 1
        Text = c_strApplicationName
    End Sub

	Private Sub cboForm_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		printPreviewControl.InvalidatePreview()
	End Sub

#Region "Event Handlers"
	''' <summary>
	''' Only a changed caption updates the barcode and redraws the preview. An
	''' InvalidComObjectException from the barcode control is ignored, leaving caption and preview
	''' as they were.
	''' </summary>
	Private Sub txtBarcode_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBarcode.LostFocus
		Try
			If barcode.Caption <> txtBarcode.Text Then
				barcode.Caption = txtBarcode.Text
				Me.printPreviewControl.InvalidatePreview()
			End If
		Catch eExc As System.Runtime.InteropServices.InvalidComObjectException
		End Try
	End Sub

	''' <summary>
	''' Base OnLoad runs first, then AppInitialize fills and enables the controls.
	''' </summary>
	Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
		MyBase.OnLoad(e)
		AppInitialize()
	End Sub
	
	Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
		' The assembly version replaces the {ProductVersion} placeholder in the About text.
		Dim strVersion As String = GetType(frmMain).Assembly.GetName().Version.ToString()
		MessageBox.Show(My.Resources.strAboutContent.Replace("{ProductVersion}", strVersion), Me.Text)
	End Sub
	
	Public Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		ShowHelp(135304)
	End Sub
	
	Public Sub mnuPrintSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintSetup.Click
		' Binding the dialog to printDocument stores the chosen printer and page settings on it.
		' The preview is then redrawn because page size and margins may have changed.
		Using dlg As New PrintDialog()
			dlg.Document = printDocument
			If DialogResult.OK = dlg.ShowDialog() Then
				Me.printPreviewControl.InvalidatePreview()
			End If
		End Using
	End Sub

    Public Sub AppInitialize()
        statusLabel.Text = My.Resources.strForHelpPressF1
        barcode.Style = BarcodLib.StyleConstants.bsUPCE

        ' Items are added in the order T, 1, 2, 3, 4, 6. Selecting index 0 picks the first one and
        ' raises SelectedIndexChanged, which invalidates the preview.
        cboPatch.Items.Clear()
        cboPatch.Items.Add(g_strPatchT)
        cboPatch.Items.Add(g_strPatch1)
        cboPatch.Items.Add(g_strPatch2)
        cboPatch.Items.Add(g_strPatch3)
        cboPatch.Items.Add(g_strPatch4)
        cboPatch.Items.Add(g_strPatch6)

        cboPatch.SelectedIndex = 0
        fraPatch.Enabled = True
        cboPatch.Enabled = True
        fraBarcode.Enabled = True
        txtBarcode.Enabled = True
        cmdPrint.Enabled = True
    End Sub

    Private Sub ClearPatches()
        cboPatch.SelectedIndex = -1
        cboPatch.Enabled = False
        fraPatch.Enabled = False
        cmdPrint.Enabled = False
        mnuPrint.Enabled = False
    End Sub

    Private Sub picMain_GotFocus()
        If cmdPrint.Enabled = True Then cmdPrint.Focus()
    End Sub

    Public Sub ShowHelp(ByRef lContextID As Integer)
        Try
            ' Opens help/index.html relative to the working folder. Any failure is reported in a
            ' message box instead of being thrown.
            Help.ShowHelp(Me, "help/index.html")
        Catch ex As Exception
            MessageBox.Show("Unable to show Help", Me.Text)
        End Try
    End Sub

    Private Sub SetBarcodeCaption(ByVal caption As String)
        barcode.Caption = caption
    End Sub

#End Region

    Private Sub printDocument_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles printDocument.EndPrint
        If m_bPrinterDPIChecked = False Then
            m_bPrinterDPIChecked = True
            ' A new PrintDocument reads the system default printer's settings, not the ones chosen
            ' in the print dialog. Listing the printers first makes Mono read them anew: it keeps
            ' no default resolution for a printer that it has read before.
            Dim printers As PrinterSettings.StringCollection = PrinterSettings.InstalledPrinters
            Using printDoc As New PrintDocument()
                Try
                    ' The horizontal resolution of the default settings decides the warning. For
                    ' example, 300 is below 600, so the message is shown with 300 filled in.
                    Dim printerDPI As Integer = printDoc.DefaultPageSettings.PrinterResolution.X
                    If printerDPI < 600 Then
                        MsgBox(String.Format(My.Resources.strWarnPrinterDpi, printerDPI), MsgBoxStyle.Exclamation, Text)
                    End If
                Catch exc As InvalidPrinterException
                    ' A missing or invalid printer is reported as information only, and the check
                    ' is not retried because the flag is already set.
                    MsgBox(exc.Message, MsgBoxStyle.Information, Text)
                End Try
            End Using
        End If
    End Sub

    Private Sub printDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles printDocument.PrintPage
        Const SeparatorTypeSpecified As Boolean = True

        If SeparatorTypeSpecified = False Then
            ' Page units become hundredths of an inch, so the 100-unit gap below the first text is
            ' one inch.
            e.Graphics.PageUnit = GraphicsUnit.Inch
            e.Graphics.PageScale = 0.01F

            Dim textFont As New Font(g_strFontName, 48, FontStyle.Bold)
            Try
                Dim rect As Rectangle
                Dim sf As StringFormat
                Dim layoutArea As SizeF
                Dim textSize As SizeF

                Dim textItem As String = My.Resources.strPreviewPageIsBlank
                sf = New StringFormat(StringFormatFlags.NoClip)
                sf.LineAlignment = StringAlignment.Near
                sf.Alignment = StringAlignment.Center

                layoutArea = New SizeF(e.PageBounds.Width * 0.85F, 200.0F)
                textSize = e.Graphics.MeasureString(textItem, textFont, layoutArea, sf)

                Dim textLeft As Single = (e.PageBounds.Width - textSize.Width) / 2.0F
                Dim textTop As Single = e.PageBounds.Height / 4
                rect = New Rectangle(textLeft, textTop, Math.Ceiling(textSize.Width), Math.Ceiling(textSize.Height))
                e.Graphics.DrawString(textItem, textFont, Brushes.Black, rect, sf)
                textTop += textSize.Height + 100.0F

                textFont.Dispose()
                textFont = New Font(g_strFontName, 32)

                textItem = My.Resources.strSpecifySeparatorSheetType
                textSize = e.Graphics.MeasureString(textItem, textFont, layoutArea, sf)

                textLeft = (e.PageBounds.Width - textSize.Width) / 2.0F
                rect = New Rectangle(textLeft, textTop, Math.Ceiling(textSize.Width), Math.Ceiling(textSize.Height))
                e.Graphics.DrawString(textItem, textFont, Brushes.Black, rect, sf)
            Finally
                textFont.Dispose()
            End Try
        Else
            Dim errorMessage As String = Nothing
            ' Enum.GetValues returns Portrait then Landscape, so the front text and barcode are
            ' drawn before the rotated text.
            For Each pageOrientation As Orientation In [Enum].GetValues(GetType(Orientation))
                Dim newErrorMessage As String = PrintPatchCode(e, pageOrientation)
                ' A message is shown only when it differs from the last one shown for this page.
                ' If the patch name cannot be converted, both calls fail the same way but only one
                ' message appears.
                If Not String.IsNullOrWhiteSpace(newErrorMessage) And (newErrorMessage <> errorMessage) Then
                    MessageBox.Show(Me, newErrorMessage, c_strApplicationName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    errorMessage = newErrorMessage
                End If
            Next
        End If

        ' During a real job the counters start at 1 of 1, so 1 < 1 is false and exactly one page
        ' prints. In preview, HasMorePages keeps its default.
        If (m_printing) Then
            If (m_nCurrentPage < m_nPageTotal) Then
                e.HasMorePages = True
                m_nCurrentPage += 1
            Else
                e.HasMorePages = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the chosen patch for one feed: bars parallel to the edge that the scanner feeds first,
    ''' 0.20 in wide (W) or 0.08 in narrow (N) with 0.08 in gaps. The Portrait call also draws the
    ''' sheet's text and the barcode. Returns the message to show, or Nothing when all is drawn.
    ''' </summary>
    Private Function PrintPatchCode(ByVal e As PrintPageEventArgs, ByVal pageOrientation As Orientation) As String
        Dim converter As New PatchCodeConverter()
        Dim patch As PatchCode
        Try
            ' An ArgumentOutOfRangeException from the conversion returns its message, and nothing
            ' is drawn for this orientation.
            patch = CType(converter.ConvertFrom(cboPatch.Text), PatchCode)
        Catch exc As ArgumentOutOfRangeException
            Return exc.Message
        End Try

        Dim bars As String = ""
        ' A patch value matching no case leaves bars empty, so no bars are drawn but the text
        ' still is.
        Select Case patch
            Case PatchCode.PatchI
                bars = "WWNN"
            Case PatchCode.PatchII
                bars = "WNNW"
            Case PatchCode.PatchIII
                bars = "WNWN"
            Case PatchCode.PatchIV
                bars = "NWWN"
            Case PatchCode.PatchVI
                bars = "NNWW"
            Case PatchCode.PatchT
                bars = "NWNW"
        End Select

        Dim bounds As Rectangle = e.MarginBounds
        Dim offset As Single = 0
        ' Each bar advances offset by its width plus an 8-unit gap. For WNNW, bars start at 0, 28,
        ' 44 and 60, and the pattern spans 80 units.
        For Each bar As Char In bars
            Dim barWidth As Single = If(bar = "W"c, 20, 8)
            If pageOrientation = Orientation.Portrait Then
                ' Portrait bars run across the page from 100 units right of the left margin.
                ' Landscape bars run down from 100 units below the top margin. The 100-unit insets
                ' keep the two sets, each under 100 units deep, from overlapping at the corner.
                e.Graphics.FillRectangle(Brushes.Black, bounds.Left + 100, bounds.Top + offset, bounds.Width - 100, barWidth)
            Else
                e.Graphics.FillRectangle(Brushes.Black, bounds.Left + offset, bounds.Top + 100, barWidth, bounds.Height - 100)
            End If
            offset += barWidth + 8
        Next

        If pageOrientation = Orientation.Landscape Then
            ' Turned to read upward along the bars, beside them.
            e.Graphics.TranslateTransform(bounds.Left + 100, bounds.Bottom)
            e.Graphics.RotateTransform(-90)
            Dim y As Single = 0
            Dim printer As New Printer(e.Graphics, (bounds.Height - 100) / 2.0!)
            printer.PrintCenter(My.Resources.strLandscapeFeed, m_font10, y)
            ' Resets the rotation so any later drawing on this Graphics is not turned.
            e.Graphics.ResetTransform()
        Else
            ' Text starts 100 units below the top margin, which is below the horizontal bars.
            Dim y As Single = bounds.Top + 100
            Dim printer As New Printer(e.Graphics, bounds.Left + bounds.Width / 2.0!)
            printer.PrintCenter(CStr(converter.ConvertTo(patch, GetType(String))), m_font16BoldItalic, y)
            printer.PrintCenter(My.Resources.strSeparatorSheetDescription, m_font14, y)
            printer.PrintCenter(My.Resources.strNewDocumentFollows, m_font12, y)
            printer.PrintCenter(My.Resources.strPortraitFeed, m_font10, y)

            ' Starting one 8-point line height above the bottom margin makes the footer end on the
            ' margin, right-aligned to its right edge.
            Dim footerY As Single = bounds.Bottom - m_font8.GetHeight(e.Graphics)
            Dim footer As New Printer(e.Graphics, bounds.Right)
            footer.PrintRight(String.Format(My.Resources.strPrintedOn, Date.Today.ToShortDateString()), m_font8, footerY)

            If barcode.Caption <> "" Then
                printer.PrintCenter(My.Resources.strBarcodeCaption, m_font12, y)
                Try
                    Using picture As Image = barcode.Picture
                        ' The barcode is drawn 400 by 50 units, 4 by 0.5 inches, centred
                        ' horizontally just below the last text line. The image is disposed after
                        ' drawing.
                        e.Graphics.DrawImage(picture, bounds.Left + (bounds.Width - BARCODE_WIDTH) / 2.0!, y, BARCODE_WIDTH, BARCODE_HEIGHT)
                    End Using
                Catch exc As ArgumentException
                    ' Dropped, so that the preview drawn again while the message is open, and
                    ' later sheets, show the message only once for the text that was typed.
                    SetBarcodeCaption(String.Empty)
                    Return exc.Message
                End Try
            End If
        End If
        Return Nothing
    End Function

    Private Function TwipsToInches(ByVal twips As Single) As Single
        ' Converts twips to hundredths of an inch. For example, 1440 twips gives 100.
        Return twips * 100 / 1440
    End Function

    Private Function InchesToTwips(ByVal inches As Single) As Single
        Return inches * 1440 / 100
    End Function

    Private Function InchesToPixels(ByVal inches As Single, ByVal dpi As Single) As Single
        ' Takes hundredths of an inch. For example, 100 at 300 dpi gives 300 pixels.
        Return inches * dpi / 100
    End Function

    Private Function PixelsToInches(ByVal pixels As Single, ByVal dpi As Single) As Single
        Return pixels * 100 / dpi
    End Function

    Private Function TruncateCaption(ByVal strCaption As String) As String
        TruncateCaption = strCaption
    End Function

    Private Sub cboPatch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPatch.SelectedIndexChanged
        printPreviewControl.InvalidatePreview()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click, mnuPrint.Click
        Using dlg As New PrintDialog()
            dlg.Document = printDocument
            If DialogResult.OK = dlg.ShowDialog() Then
                ' The counters are set before Print so PrintPage sees a one-page job.
                m_printing = True
                m_nPageTotal = 1
                m_nCurrentPage = 1
                Try
                    ' Mono's preview leaves its own controller on the document; this one prints.
                    printDocument.PrintController = New StandardPrintController()
                    printDocument.Print()
                Finally
                    ' Runs even if Print throws, so later preview renderings are not treated as
                    ' printing, then the preview is redrawn.
                    m_printing = False
                    printPreviewControl.InvalidatePreview()
                End Try
            End If
        End Using
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Close()
    End Sub
End Class
