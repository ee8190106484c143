''' <summary>
''' Reads label layout settings into the shared PrinterPara structure, then draws a QR bitmap and a
''' two-line ID next to it onto a print page. ReadPrintConfig must run before PrinterBarCode,
''' because drawing uses the margins, the code size and the Font built there, and fontU stays
''' Nothing until then.
''' </summary>
Module Mod_QRcode
    Public BarCode As String

    Public PrinterPara As _PrinterPara
    Structure _PrinterPara
        Dim 打印机名称 As String
        Dim 纸张宽度 As Integer
        Dim 纸张高度 As Integer
        Dim 二维码上边距 As Integer
        Dim 二维码左边距 As Integer
        Dim 字串上边距 As Integer
        Dim 字串左边距 As Integer
        Dim 字串行间距 As Integer
        Dim 打印张数 As Integer
        ''' <summary>
        ''' Stored as a String but used as a number for width, height and x offsets, so it is
        ''' converted implicitly at each use.
        ''' </summary>
        Dim 二维码大小 As String
        Dim 纠错率 As String
        Dim fontU As Font
        Dim fontName As String
        Dim fontSize As Single
        Dim fontBolid As Boolean

    End Structure


    Public Sub PrinterBarCode(ByVal image As Bitmap, ByVal ID As String, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim g As Graphics = e.Graphics
        Dim mybitmap As Bitmap = image

        Dim ImageRec As RectangleF = New RectangleF(PrinterPara.二维码左边距, PrinterPara.二维码上边距, PrinterPara.二维码大小, PrinterPara.二维码大小)
        g.DrawImage(mybitmap, ImageRec)

        Dim IDLen As Integer
        Dim IDStr As String
        Dim IDStr1, IDStr2 As String
        IDStr = Trim(ID)
        IDLen = IDStr.Length
        ' Trims the ID, then cuts it to 24 characters or pads it with '*'; for example, a
        ' 15-character ID gains 9 asterisks.
        If IDLen > 24 Then
            IDStr = Mid(IDStr, 1, 24)
        ElseIf IDLen < 24 Then
            IDStr = Mid(IDStr & "**********", 1, 24)
        End If

        e.Graphics.DrawString("IMEI:", PrinterPara.fontU, Brushes.Black, PrinterPara.二维码大小 + PrinterPara.字串左边距 + PrinterPara.二维码左边距, PrinterPara.字串上边距)

        ' Line one shows characters 1–12 as two groups of six; the x position sits four font sizes
        ' past the "IMEI:" label.
        IDStr1 = Mid(IDStr, 1, 6) + " " + Mid(IDStr, 7, 6)
        e.Graphics.DrawString(IDStr1, PrinterPara.fontU, Brushes.Black, PrinterPara.fontU.Size * 4 + PrinterPara.二维码大小 + PrinterPara.字串左边距 + PrinterPara.二维码左边距, PrinterPara.字串上边距)
        IDStr2 = Mid(IDStr, 13, 6) + " " + Mid(IDStr, 19, 6)
        ' Line two shows characters 13–24, placed one font height plus line spacing, minus 1,
        ' below the text top margin.
        e.Graphics.DrawString(IDStr2, PrinterPara.fontU, Brushes.Black, PrinterPara.fontU.Size * 4 + PrinterPara.二维码大小 + PrinterPara.字串左边距 + PrinterPara.二维码左边距, PrinterPara.fontU.Height + PrinterPara.字串行间距 - 1 + PrinterPara.字串上边距)

    End Sub
    Public Sub ReadPrintConfig()


        PrinterPara.打印机名称 = My.Settings.打印机名称
        PrinterPara.纸张宽度 = My.Settings.纸张长度
        PrinterPara.纸张高度 = My.Settings.纸张宽度
        PrinterPara.二维码上边距 = My.Settings.二维码上边距
        PrinterPara.二维码左边距 = My.Settings.二维码左边距
        PrinterPara.字串上边距 = My.Settings.字串上边距
        PrinterPara.字串左边距 = My.Settings.字串左边距
        PrinterPara.字串行间距 = My.Settings.字串行间距
        PrinterPara.打印张数 = My.Settings.打印张数
        PrinterPara.二维码大小 = My.Settings.二维码大小
        PrinterPara.纠错率 = My.Settings.纠错率

        PrinterPara.fontName = My.Settings.fontName
        PrinterPara.fontSize = My.Settings.fontSize
        PrinterPara.fontBolid = My.Settings.fontBolid
        ' IIf returns Object, so CType is needed to get the bold or regular FontStyle back.
        PrinterPara.fontU = New Font(PrinterPara.fontName, PrinterPara.fontSize, CType(IIf(PrinterPara.fontBolid, FontStyle.Bold, FontStyle.Regular), FontStyle))


    End Sub


End Module
