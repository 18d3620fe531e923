Imports System.Drawing.Imaging
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' Answers each dialog that opens while it runs, as a user pressing its default button would, and
''' keeps the dialog's text, so that no test waits on a dialog.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Private WithEvents m_timer As New Timer() With {.Interval = 100}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New()
        m_timer.Start()
    End Sub

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If dialog.Modal Then
                ' Mono's message box draws its text from this field.
                Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Texts.Add(If(field Is Nothing, dialog.Text, CStr(field.GetValue(dialog))))
                If dialog.AcceptButton IsNot Nothing Then dialog.AcceptButton.PerformClick() Else dialog.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class

Friend Module SheetHelpers

    Public Function StartForm() As frmMain
        Dim form As New frmMain()
        form.Show()
        Return form
    End Function

    ''' <summary>The sheet as the preview draws it, one pixel a page unit.</summary>
    Public Function RenderSheet(ByVal form As frmMain) As Bitmap
        Dim controller As New PreviewPrintController()
        form.printDocument.PrintController = controller
        form.printDocument.Print()
        Return CType(controller.GetPreviewPageInfo()(0).Image, Bitmap)
    End Function

    ''' <summary>True for each pixel that is dark, row by row.</summary>
    Public Function DarkPixels(ByVal sheet As Bitmap) As Boolean(,)
        Dim data As BitmapData = sheet.LockBits(New Rectangle(Point.Empty, sheet.Size), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Dim pixels((data.Stride \ 4) * sheet.Height - 1) As Integer
        Marshal.Copy(data.Scan0, pixels, 0, pixels.Length)
        sheet.UnlockBits(data)
        Dim dark(sheet.Width - 1, sheet.Height - 1) As Boolean
        For y As Integer = 0 To sheet.Height - 1
            For x As Integer = 0 To sheet.Width - 1
                Dim c As Color = Color.FromArgb(pixels(y * data.Stride \ 4 + x))
                dark(x, y) = c.A > 128 AndAlso c.GetBrightness() < 0.5
            Next
        Next
        Return dark
    End Function

    ''' <summary>The black bars met along a line: W for a run of 14 or more, else N.</summary>
    Public Function Bars(ByVal dark As Boolean(,), ByVal start As Point, ByVal direction As Size, ByVal length As Integer) As String
        Dim result As String = ""
        Dim run As Integer = 0
        For i As Integer = 0 To length
            If i < length AndAlso dark(start.X + direction.Width * i, start.Y + direction.Height * i) Then
                run += 1
            ElseIf run > 0 Then
                result &= If(run >= 14, "W", "N")
                run = 0
            End If
        Next
        Return result
    End Function

    Public Sub LeaveBarcodeBox(ByVal form As frmMain, ByVal text As String)
        form.txtBarcode.Text = text
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.txtBarcode, {EventArgs.Empty})
    End Sub

End Module
