' Stand-in for Telerik UI for ASP.NET AJAX's barcode control: draws the QR code of Text as inline
' SVG, the code itself made by the QRCoder package.
Imports QRCoder
Imports Telerik.Web.UI.Barcode
Imports Telerik.Web.UI.Barcode.Modes

Namespace Telerik.Web.UI.Barcode.Modes

    Public Enum ErrorCorrectionLevel
        L
        M
        Q
        H
    End Enum

    Public Enum CodeMode
        Numeric
        Alphanumeric
        [Byte]
    End Enum

End Namespace

Namespace Telerik.Web.UI.Barcode

    ''' <summary>Settings kept in the owning barcode's view state.</summary>
    Public Class QRCodeSettings
        Private ReadOnly _state As StateBag

        Friend Sub New(state As StateBag)
            _state = state
        End Sub

        Public Property Version As Integer
            Get
                Return If(_state("QRVersion"), 0)
            End Get
            Set(value As Integer)
                _state("QRVersion") = value
            End Set
        End Property

        Public Property ErrorCorrectionLevel As ErrorCorrectionLevel
            Get
                Return If(_state("QRLevel"), ErrorCorrectionLevel.L)
            End Get
            Set(value As ErrorCorrectionLevel)
                _state("QRLevel") = value
            End Set
        End Property

        Public Property Mode As CodeMode
            Get
                Return If(_state("QRMode"), CodeMode.Byte)
            End Get
            Set(value As CodeMode)
                _state("QRMode") = value
            End Set
        End Property

        ''' <summary>Pixels per module; 0 fits the code into the control's width.</summary>
        Public Property DotSize As Integer
            Get
                Return If(_state("QRDotSize"), 0)
            End Get
            Set(value As Integer)
                _state("QRDotSize") = value
            End Set
        End Property
    End Class

End Namespace

Namespace Telerik.Web.UI

    Public Enum BarcodeType
        QRCode
    End Enum

    Public Enum BarcodeOutputType
        SVG_VML
    End Enum

    ''' <summary>
    ''' Renders a div holding one svg: a white square and a black path of one-unit squares, one per
    ''' dark module, quiet zone included; DotSize pixels per module.
    ''' </summary>
    Public Class RadBarcode
        Inherits WebControl

        Private ReadOnly _settings As QRCodeSettings

        Public Sub New()
            _settings = New QRCodeSettings(ViewState)
        End Sub

        Public ReadOnly Property QRCodeSettings As QRCodeSettings
            Get
                Return _settings
            End Get
        End Property

        Public Property Text As String
            Get
                Return If(ViewState("Text"), "")
            End Get
            Set(value As String)
                ViewState("Text") = value
            End Set
        End Property

        Public Property Type As BarcodeType
            Get
                Return If(ViewState("Type"), BarcodeType.QRCode)
            End Get
            Set(value As BarcodeType)
                ViewState("Type") = value
            End Set
        End Property

        Public Property OutputType As BarcodeOutputType
            Get
                Return If(ViewState("OutputType"), BarcodeOutputType.SVG_VML)
            End Get
            Set(value As BarcodeOutputType)
                ViewState("OutputType") = value
            End Set
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            If Text = "" Then Return
            Dim level As QRCodeGenerator.ECCLevel = CType([Enum].Parse(GetType(QRCodeGenerator.ECCLevel), _settings.ErrorCorrectionLevel.ToString()), QRCodeGenerator.ECCLevel)
            Dim data As QRCodeData
            Using generator As New QRCodeGenerator()
                Try
                    data = generator.CreateQrCode(Text, level, _settings.Mode = CodeMode.Byte, False, QRCodeGenerator.EciMode.Default, If(_settings.Version > 0, _settings.Version, -1))
                Catch ex As Exceptions.DataTooLongException When _settings.Version > 0
                    ' As the control does by default, a text too long for Version takes the smallest version that holds it.
                    data = generator.CreateQrCode(Text, level, _settings.Mode = CodeMode.Byte, False, QRCodeGenerator.EciMode.Default, -1)
                End Try
            End Using
            ' QRCoder's matrix already holds the 4-module quiet zone on each side.
            Dim size As Integer = data.ModuleMatrix.Count
            Dim pixels As Integer = If(_settings.DotSize > 0, _settings.DotSize * size, CInt(If(Width.IsEmpty, 200, Width.Value)))
            Dim path As New Text.StringBuilder()
            For y As Integer = 0 To size - 1
                For x As Integer = 0 To size - 1
                    If data.ModuleMatrix(y)(x) Then path.AppendFormat("M{0} {1}h1v1h-1z", x, y)
                Next
            Next
            writer.Write(String.Format("<svg xmlns=""http://www.w3.org/2000/svg"" width=""{0}"" height=""{0}"" viewBox=""0 0 {1} {1}"" shape-rendering=""crispEdges""><rect width=""{1}"" height=""{1}"" fill=""#fff""/><path d=""{2}"" fill=""#000""/></svg>", pixels, size, path))
        End Sub
    End Class

End Namespace
