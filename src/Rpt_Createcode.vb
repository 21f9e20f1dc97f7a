' Builds a barcode report from the code column of a DataTable, one barcode for each row whose code
' is not null, stacked down the page. The caller passes page height and width in millimetres to
' the constructor, then sets tb and codetype before printing. Each time the Detail band prints, it
' is rebuilt from those two fields.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting.BarCode


Public Class Rpt_Createcode
    Public tb As New DataTable   '接收数据集
    Public codetype As String = ""

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint

        Detail.HeightF = PageHeight
        Detail.BorderWidth = PageWidth
        ' Assigning to an Integer rounds the result: for height_ 50, PageHeight is 500 and this
        ' gives 49.
        Dim HeightByCM As Integer = PageHeight / 10.16
        ' The band is filled afresh each time it prints, so barcodes are not added twice.
        Detail.Band.Controls.Clear()

        For idx As Integer = 0 To tb.Rows.Count - 1
            Dim BarCode1 As New XRBarCode

            ' A row with a null code is skipped but still advances idx, so it leaves an empty slot
            ' in the column.
            If Not IsDBNull(tb.Rows(idx)("code")) Then
                BarCode1.Text = tb.Rows(idx)("code")

                BarCode1.Name = idx

                ' A codetype that matches no case leaves the barcode's default symbology in place.
                Select Case codetype.Trim
                    Case "Code11"
                        BarCode1.Symbology = New Code11Generator()
                    Case "Code39"
                        BarCode1.Symbology = New Code39Generator()
                    Case "Code39Extended"
                        BarCode1.Symbology = New Code39ExtendedGenerator()
                    Case "Code93"
                        BarCode1.Symbology = New Code93Generator()
                    Case "Code93Extended"
                        BarCode1.Symbology = New Code93ExtendedGenerator()
                    Case "Code128"
                        BarCode1.Symbology = New Code128Generator()
                    Case "EAN8"
                        BarCode1.Symbology = New EAN8Generator()
                    Case "EAN13"
                        BarCode1.Symbology = New EAN13Generator()
                End Select

                BarCode1.Module = 1
                BarCode1.Alignment = TextAlignment.MiddleCenter
                BarCode1.WidthF = PageWidth / 2.54
                BarCode1.HeightF = HeightByCM * 2
                BarCode1.TextAlignment = TextAlignment.MiddleCenter
                BarCode1.LeftF = 0
                ' After a HeightByCM top margin, each row sits one PageHeight/2.54 step lower:
                ' with PageHeight 500, row 0 starts at 49 and row 1 at about 245.85.
                BarCode1.TopF = HeightByCM + PageHeight / 2.54 * idx
                Detail.Band.Controls.Add(BarCode1)
            End If

        Next

    End Sub


    Public Sub New(ByVal height_ As Integer, ByVal width_ As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter
        ' The report unit is tenths of a millimetre, so multiplying by 10 means the arguments are
        ' read as millimetres.
        Me.PageHeight = height_ * 10
        Me.PageWidth = width_ * 10
    End Sub

End Class
