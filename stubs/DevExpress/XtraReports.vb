' Stand-in for the DevExpress report types (XtraReports.UI, XtraPrinting, XtraPrinting.BarCode and
' XtraReports.ScriptLanguage) that src/Rpt_Createcode names, on plain WinForms and System.Drawing.
' ShowPreview raises the bands' BeforePrint, lays their controls out on pages of PageWidth x PageHeight
' report units and paints them in a preview window; barcodes are encoded by ZXing.Net, Code 11 by its
' own table.
Imports System.Collections.ObjectModel
Imports System.Drawing.Printing
Imports System.Linq
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.BarCode
Imports ZXing.OneD

Namespace DevExpress.XtraReports
    Public Enum ScriptLanguage
        VisualBasic
    End Enum
End Namespace

Namespace DevExpress.XtraPrinting
    Public Enum TextAlignment
        TopLeft
        MiddleCenter
    End Enum

    Public Structure PaddingInfo
        Private ReadOnly _left, _right, _top, _bottom As Integer
        Private ReadOnly _dpi As Single

        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer, ByVal dpi As Single)
            _left = left
            _right = right
            _top = top
            _bottom = bottom
            _dpi = dpi
        End Sub
    End Structure
End Namespace

Namespace DevExpress.XtraPrinting.BarCode
    ''' <summary>A symbology: turns a text into modules (True = bar), or Nothing when it cannot.</summary>
    Public MustInherit Class BarCodeGeneratorBase
        Friend MustOverride Function Encode(ByVal text As String) As Boolean()

        ' ZXing's writers throw ArgumentException for a text their symbology cannot carry.
        Friend Shared Function TryWrite(ByVal writer As OneDimensionalCodeWriter, ByVal text As String) As Boolean()
            Try
                Return writer.encode(text)
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function

        ' Code 39 and Code 93 share one basic set of 43 characters; ZXing's writers would switch
        ' to their full-ASCII forms for anything else, which only the extended generators do.
        Friend Shared Function IsBasic(ByVal text As String) As Boolean
            For Each c As Char In text
                If "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%".IndexOf(c) < 0 Then Return False
            Next
            Return True
        End Function
    End Class

    ''' <summary>Code 11 (USS Code 11): digits and '-', check digit C, and K too from ten characters on.</summary>
    Public Class Code11Generator
        Inherits BarCodeGeneratorBase
        Private Const Chars As String = "0123456789-"
        ' Bar, space, bar, space, bar; "1" is a wide element (two modules), "0" a narrow one.
        Private Shared ReadOnly Patterns() As String = {"00001", "10001", "01001", "11000", "00101", "10100", "01100", "00011", "10010", "10000", "00100"}
        Private Const StartStop As String = "00110"

        Friend Overrides Function Encode(ByVal text As String) As Boolean()
            Dim values As New List(Of Integer)
            For Each c As Char In text
                If Chars.IndexOf(c) < 0 Then Return Nothing
                values.Add(Chars.IndexOf(c))
            Next
            Dim count As Integer = values.Count
            values.Add(CheckValue(values, 10))
            If count >= 10 Then values.Add(CheckValue(values, 9))

            Dim bars As New List(Of Boolean)
            AddPattern(bars, StartStop)
            For Each v As Integer In values
                AddPattern(bars, Patterns(v))
            Next
            AddPattern(bars, StartStop)
            bars.RemoveAt(bars.Count - 1)
            Return bars.ToArray()
        End Function

        ' Weights 1, 2, ... up to maxWeight from the rightmost character, then again from 1; sum mod 11.
        Private Shared Function CheckValue(ByVal values As List(Of Integer), ByVal maxWeight As Integer) As Integer
            Dim sum As Integer = 0
            For i As Integer = 0 To values.Count - 1
                sum += values(values.Count - 1 - i) * (i Mod maxWeight + 1)
            Next
            Return sum Mod 11
        End Function

        ' Each character is followed by a narrow space that separates it from the next.
        Private Shared Sub AddPattern(ByVal bars As List(Of Boolean), ByVal pattern As String)
            For i As Integer = 0 To pattern.Length - 1
                Dim width As Integer = If(pattern(i) = "1"c, 2, 1)
                For j As Integer = 1 To width
                    bars.Add(i Mod 2 = 0)
                Next
            Next
            bars.Add(False)
        End Sub
    End Class

    Public Class Code39Generator
        Inherits BarCodeGeneratorBase
        Friend Overrides Function Encode(ByVal text As String) As Boolean()
            If Not IsBasic(text) Then Return Nothing
            Return TryWrite(New Code39Writer(), text)
        End Function
    End Class

    ''' <summary>Full ASCII Code 39, as ZXing's writer encodes characters outside the basic set.</summary>
    Public Class Code39ExtendedGenerator
        Inherits BarCodeGeneratorBase
        Friend Overrides Function Encode(ByVal text As String) As Boolean()
            Return TryWrite(New Code39Writer(), text)
        End Function
    End Class

    Public Class Code93Generator
        Inherits BarCodeGeneratorBase
        Friend Overrides Function Encode(ByVal text As String) As Boolean()
            If Not IsBasic(text) Then Return Nothing
            Return TryWrite(New Code93Writer(), text)
        End Function
    End Class

    ''' <summary>Full ASCII Code 93, as ZXing's writer encodes characters outside the basic set.</summary>
    Public Class Code93ExtendedGenerator
        Inherits BarCodeGeneratorBase
        Friend Overrides Function Encode(ByVal text As String) As Boolean()
            Return TryWrite(New Code93Writer(), text)
        End Function
    End Class

    Public Class Code128Generator
        Inherits BarCodeGeneratorBase
        Friend Overrides Function Encode(ByVal text As String) As Boolean()
            Return TryWrite(New Code128Writer(), text)
        End Function
    End Class

    ''' <summary>7 digits (check digit added) or 8 digits with a valid check digit.</summary>
    Public Class EAN8Generator
        Inherits BarCodeGeneratorBase
        Friend Overrides Function Encode(ByVal text As String) As Boolean()
            Return TryWrite(New EAN8Writer(), text)
        End Function
    End Class

    ''' <summary>12 digits (check digit added) or 13 digits with a valid check digit.</summary>
    Public Class EAN13Generator
        Inherits BarCodeGeneratorBase
        Friend Overrides Function Encode(ByVal text As String) As Boolean()
            Return TryWrite(New EAN13Writer(), text)
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraReports.UI
    Public Enum ReportUnit
        HundredthsOfAnInch
        TenthsOfAMillimeter
    End Enum

    Public Class StylePriority
        Public Property UseTextAlignment As Boolean = True
    End Class

    ''' <summary>A report element; sizes and places are in the report's units.</summary>
    Public Class XRControl
        Inherits Component

        Public Event BeforePrint As PrintEventHandler
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property LeftF As Single
        Public Property TopF As Single
        Public Property WidthF As Single = 100
        Public Property HeightF As Single = 25
        Public Property BorderWidth As Single = 1
        Public Property Dpi As Single = 100
        Public Property Padding As PaddingInfo
        Public Property TextAlignment As TextAlignment = TextAlignment.TopLeft
        Public Property Visible As Boolean = True
        Public ReadOnly Property StylePriority As New StylePriority
        Friend Parent As Global.DevExpress.XtraReports.UI.Band

        ''' <summary>The band this control is printed in (a band's own band is itself).</summary>
        Public ReadOnly Property Band As Global.DevExpress.XtraReports.UI.Band
            Get
                If TypeOf Me Is Global.DevExpress.XtraReports.UI.Band Then Return DirectCast(Me, Global.DevExpress.XtraReports.UI.Band)
                Return Parent
            End Get
        End Property

        Friend Sub OnBeforePrint()
            RaiseEvent BeforePrint(Me, New PrintEventArgs())
        End Sub

        ''' <summary>Paints the control into bounds, given in pixels; scale is pixels per report unit.</summary>
        Friend Overridable Sub Draw(ByVal g As Graphics, ByVal bounds As RectangleF, ByVal scale As Single)
        End Sub

        Protected Sub DrawText(ByVal g As Graphics, ByVal bounds As RectangleF, ByVal fontPixels As Single)
            If Text = "" OrElse fontPixels < 1 Then Exit Sub
            Using f As New Font(FontFamily.GenericSansSerif, fontPixels, GraphicsUnit.Pixel), sf As New StringFormat()
                If TextAlignment = TextAlignment.MiddleCenter Then
                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center
                End If
                g.DrawString(Text, f, Brushes.Black, bounds, sf)
            End Using
        End Sub
    End Class

    ''' <summary>Draws Text in its Symbology, bars Module units wide, the text in a line below;
    ''' a text that the symbology cannot encode leaves the label empty.</summary>
    Public Class XRBarCode
        Inherits XRControl

        Public Property Symbology As BarCodeGeneratorBase = New Code128Generator()
        Public Property [Module] As Single = 2
        Public Property Alignment As TextAlignment = TextAlignment.TopLeft

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal bounds As RectangleF, ByVal scale As Single)
            If Text = "" OrElse Symbology Is Nothing Then Exit Sub
            Dim bars() As Boolean = Symbology.Encode(Text)
            If bars Is Nothing Then Exit Sub

            Dim textHeight As Single = bounds.Height / 4
            Dim barHeight As Single = bounds.Height - textHeight
            ' Bars that do not fit at Module are narrowed to the control's width.
            Dim moduleWidth As Single = Math.Min([Module] * scale, bounds.Width / bars.Length)
            Dim left As Single = bounds.Left
            If Alignment = TextAlignment.MiddleCenter Then left += (bounds.Width - moduleWidth * bars.Length) / 2
            left = CSng(Math.Round(left))

            Dim i As Integer = 0
            While i < bars.Length
                Dim j As Integer = i
                While j < bars.Length AndAlso bars(j) = bars(i)
                    j += 1
                End While
                If bars(i) Then g.FillRectangle(Brushes.Black, left + i * moduleWidth, bounds.Top, (j - i) * moduleWidth, barHeight)
                i = j
            End While
            DrawText(g, New RectangleF(bounds.Left, bounds.Top + barHeight, bounds.Width, textHeight), textHeight * 0.8F)
        End Sub
    End Class

    Public Class XRControlCollection
        Inherits Collection(Of XRControl)
        Private ReadOnly owner As Band

        Friend Sub New(ByVal owner As Band)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XRControl)
            item.Parent = owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public MustInherit Class Band
        Inherits XRControl

        Public ReadOnly Property Controls As XRControlCollection

        Public Sub New()
            Controls = New XRControlCollection(Me)
        End Sub

        ''' <summary>Where the band prints: top margin first, bottom margin last.</summary>
        Friend Overridable ReadOnly Property Order As Integer
            Get
                Return 1
            End Get
        End Property
    End Class

    Public Class DetailBand
        Inherits Band
    End Class

    Public Class TopMarginBand
        Inherits Band
        Friend Overrides ReadOnly Property Order As Integer
            Get
                Return 0
            End Get
        End Property
    End Class

    Public Class BottomMarginBand
        Inherits Band
        Friend Overrides ReadOnly Property Order As Integer
            Get
                Return 2
            End Get
        End Property
    End Class

    Public Class BandCollection
        Inherits Collection(Of Band)

        Public Sub AddRange(ByVal bands() As Band)
            For Each b As Band In bands
                Add(b)
            Next
        End Sub
    End Class

    ''' <summary>A report: its bands print one after another down pages of PageWidth x PageHeight,
    ''' in ReportUnit, inside Margins. The detail band prints once; its handler supplies the rows.</summary>
    Public Class XtraReport
        Inherits Component
        Implements ISupportInitialize

        ' Pixels per report unit in the preview: about 500 dots per inch.
        Private Const PreviewDpi As Single = 508

        Public ReadOnly Property Bands As New BandCollection
        Public Property DataMember As String = ""
        Public Property DataSource As Object
        Public Property Dpi As Single = 100
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PageHeight As Integer = 1100
        Public Property PageWidth As Integer = 850
        Public Property PaperKind As PaperKind = PaperKind.Letter
        Public Property ReportUnit As ReportUnit = ReportUnit.HundredthsOfAnInch
        Public Property ScriptLanguage As DevExpress.XtraReports.ScriptLanguage
        Public Property ShowPrintMarginsWarning As Boolean = True
        Public Property SnapGridSize As Single
        Public Property TextAlignment As TextAlignment = TextAlignment.TopLeft
        Public Property Version As String = ""

        ' What CreateDocument laid out: each printed control with its page and its place on the page.
        Private items As List(Of PageItem)
        Private pageCount As Integer

        Private Class PageItem
            Public Page As Integer
            Public Control As XRControl
            Public Bounds As RectangleF
        End Class

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private ReadOnly Property Scale As Single
            Get
                Return CSng(Math.Round(PreviewDpi / If(ReportUnit = ReportUnit.TenthsOfAMillimeter, 254, 100)))
            End Get
        End Property

        ''' <summary>Raises each visible band's BeforePrint, then places the band's controls down the
        ''' pages; a control that would cross the foot of a page starts the next one.</summary>
        Private Sub CreateDocument()
            items = New List(Of PageItem)
            Dim contentHeight As Single = Math.Max(1, PageHeight - Margins.Top - Margins.Bottom)
            Dim y As Single = 0
            Dim lastPage As Integer = 0
            For Each b As Band In Bands.OrderBy(Function(x) x.Order)
                If Not b.Visible Then Continue For
                b.OnBeforePrint()
                Dim bandHeight As Single = b.HeightF
                For Each c As XRControl In b.Controls
                    If Not c.Visible Then Continue For
                    bandHeight = Math.Max(bandHeight, c.TopF + c.HeightF)
                    Dim top As Single = y + c.TopF
                    Dim page As Integer = CInt(Math.Floor(top / contentHeight))
                    Dim onPage As Single = top - page * contentHeight
                    If onPage + c.HeightF > contentHeight AndAlso c.HeightF <= contentHeight Then
                        page += 1
                        onPage = 0
                    End If
                    lastPage = Math.Max(lastPage, page)
                    items.Add(New PageItem With {.Page = page, .Control = c,
                        .Bounds = New RectangleF(Margins.Left + c.LeftF, Margins.Top + onPage, c.WidthF, c.HeightF)})
                Next
                y += bandHeight
            Next
            pageCount = Math.Max(lastPage + 1, CInt(Math.Ceiling(y / contentHeight)))
        End Sub

        Private Sub DrawPage(ByVal g As Graphics, ByVal page As Integer)
            Dim s As Single = Scale
            g.Clear(Color.White)
            For Each item As PageItem In items
                If item.Page = page Then
                    Dim r As RectangleF = item.Bounds
                    item.Control.Draw(g, New RectangleF(r.X * s, r.Y * s, r.Width * s, r.Height * s), s)
                End If
            Next
        End Sub

        ''' <summary>Opens a preview window with the report's pages one under another; pages are
        ''' painted as they scroll into view.</summary>
        Public Sub ShowPreview()
            If items Is Nothing Then CreateDocument()
            Dim f As New Form With {.Text = "打印预览", .Size = New Size(900, 600), .StartPosition = FormStartPosition.CenterScreen}
            Dim pages As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray,
                .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .Padding = New Padding(10)}
            Dim size As New Size(CInt(PageWidth * Scale), CInt(PageHeight * Scale))
            For i As Integer = 0 To pageCount - 1
                pages.Controls.Add(New PreviewPage(Me, i) With {.Size = size, .Margin = New Padding(0, 0, 0, 10)})
            Next
            f.Controls.Add(pages)
            f.Show()
        End Sub

        Private Class PreviewPage
            Inherits Control
            Private ReadOnly report As XtraReport
            Private ReadOnly page As Integer

            Public Sub New(ByVal report As XtraReport, ByVal page As Integer)
                Me.report = report
                Me.page = page
                DoubleBuffered = True
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                report.DrawPage(e.Graphics, page)
            End Sub
        End Class
    End Class
End Namespace
