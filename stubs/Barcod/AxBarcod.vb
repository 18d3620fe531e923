' Stand-in for the ActiveX barcode control that frmMain hosts (there is no COM here).
' It keeps the members that the program calls and hands the encoding to ZXing.Net.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports ZXing

Namespace BarcodLib
    Public Enum StyleConstants
        bsUPCE = BarcodeFormat.UPC_E
    End Enum
End Namespace

Namespace AxBarcodLib
    Public Class AxBarcod
        Inherits Control
        Implements ISupportInitialize

        Public Property Caption As String = String.Empty
        Public Property Style As BarcodLib.StyleConstants
        Public Property PrinterScaleMode As Integer
        Public Property OcxState As AxHost.State

        ''' <summary>
        ''' The barcode of Caption in the format that Style names, at the control's size. A caption
        ''' that the format can't encode throws ZXing's ArgumentException.
        ''' </summary>
        Public ReadOnly Property Picture As Image
            Get
                Dim writer As New BarcodeWriter()
                writer.Format = CType(Style, BarcodeFormat)
                writer.Options.Width = Width
                writer.Options.Height = Height
                Return writer.Write(Caption)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
