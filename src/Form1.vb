' Converts between three-digit RGB codes and four-digit palette numbers using a table read at load
' from rgb2pal.txt beside the executable. The button handler picks a direction: rgb2txt maps typed
' RGB codes to numbers, while palette2img maps numbers back to RGB codes and also draws a swatch
' bitmap and an indexed PNG whose palette holds those colours. Each direction writes its text to a
' Shift_JIS file and can copy it to the clipboard. Until the table is loaded, every lookup returns
' its fallback.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Folder of the running executable; the table and every output file are resolved against it.
    ''' </summary>
    Dim strPAT As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
    ''' <summary>
    ''' Eight evenly spaced intensities that turn one code digit (0 to 7) into a 0 to 255 colour
    ''' channel.
    ''' </summary>
    Dim levels() As Byte = {0, 36, 73, 109, 146, 182, 219, 255}
    ''' <summary>
    ''' Starts empty, so UBound is -1 and lookups return their fallbacks when no table was read.
    ''' </summary>
    Dim tableLines() As String = {}

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim str As String = ""
        Label1.Visible = False
        Dim strTXT As String = strPAT & "\rgb2pal.txt"
        ' A missing table leaves tableLines empty; a read error leaves str empty, so Split yields
        ' a single empty line.
        If File.Exists(strTXT) = False Then Exit Sub
        Try
            Dim sr As New StreamReader(strTXT, System.Text.Encoding.GetEncoding("Shift_JIS"))
            str = sr.ReadToEnd()
            sr.Close()
        Catch ex As Exception
        End Try
        tableLines = Split(str, vbCrLf)
    End Sub

    Private Sub btnCRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCRE.Click
        Label1.Visible = False
        ' Lets the label repaint as hidden before the conversion runs.
        My.Application.DoEvents()
        Dim str As String
        If CheckBox1.Checked = True Then
            str = rgb2txt()
        Else
            str = palette2img()
        End If
        If chkCLIP.Checked = True Then
            ' Removing spaces and line breaks leaves one unbroken run of digits on the clipboard.
            If chkHEX.Checked = True Then
                str = Replace(str, " ", "")
                str = Replace(str, vbCrLf, "")
            End If
            If str = "" Then Clipboard.Clear() Else Clipboard.SetText(str)
        End If
        Label1.Visible = True
    End Sub

    Private Function rgb2txt() As String
        Dim digits, grouped, paletteCodes As String

        digits = TextBox1.Text
        ' Line breaks become spaces and then every space is removed, so the input's layout does
        ' not matter.
        digits = Replace(digits, vbCrLf, " ")
        digits = Replace(digits, vbLf, " ")
        digits = Replace(digits, " ", "")
        grouped = ""
        ' Regroups into three-character codes, sixteen per line; 50 digits give one full line of
        ' 16 codes plus a trailing two-character code.
        For i As Integer = 1 To Len(digits)
            grouped = grouped & Mid(digits, i, 1)
            If i Mod 3 = 0 Then grouped = grouped & " "
            If i Mod 48 = 0 Then grouped = grouped & vbCrLf
        Next
        paletteCodes = ""
        For Each line As String In Split(grouped, vbCrLf)
            If line <> "" Then
                For Each code As String In Split(line, " ")
                    If code <> "" Then
                        ' The text from character 5 on is the matched line's number part; the
                        ' fallback "0000" is only four characters, so an unmatched code adds an
                        ' empty string.
                        paletteCodes = paletteCodes & Mid(RGB2Num(code), 5) & " "
                    End If
                Next
                paletteCodes = paletteCodes & vbCrLf
            End If
        Next
        TxtOut(strPAT & "\pal2img'.txt", paletteCodes)
        Return paletteCodes
    End Function

    Private Function palette2img() As String
        Dim swatches, indexed As System.Drawing.Bitmap
        Dim cnt As Integer
        Dim swatchColour As Color
        Dim rows, py, px As Integer
        Dim pal As System.Drawing.Imaging.ColorPalette


        Dim digits, grouped, colourCodes, entry As String
        digits = TextBox1.Text
        digits = Replace(digits, vbCrLf, " ")
        digits = Replace(digits, vbLf, " ")
        digits = Replace(digits, " ", "")
        grouped = ""
        For i As Integer = 1 To Len(digits)
            grouped = grouped & Mid(digits, i, 1)
            If i Mod 4 = 0 Then grouped = grouped & " "
            If i Mod 64 = 0 Then grouped = grouped & vbCrLf
        Next
        ' Rows are the digit count divided by 64, rounded up: 100 digits give 1 plus 1, so 2 rows,
        ' a 128 by 16 swatch image and a 16 by 2 indexed image.
        rows = Len(digits) \ 64
        If Len(digits) Mod 64 > 0 Then rows = rows + 1
        If rows = 0 Then Return ""
        swatches = New System.Drawing.Bitmap(128, (rows * 8))
        indexed = New Bitmap(16, rows, System.Drawing.Imaging.PixelFormat.Format8bppIndexed)
        pal = indexed.Palette
        colourCodes = ""
        py = 0
        For Each line As String In Split(grouped, vbCrLf)
            If line <> "" Then
                px = 0
                For Each code As String In Split(line, " ")
                    If code <> "" Then
                        entry = Num2RGB(code)
                        colourCodes = colourCodes & Mid(entry, 1, 3) & " "
                        ' Each digit of the three-digit code indexes levels, so only digits 0 to 7
                        ' are valid; "707" gives (255, 0, 255). An unmatched code falls back to
                        ' "000", which is black.
                        swatchColour = Color.FromArgb(levels(CInt(Mid(entry, 1, 1))), levels(CInt(Mid(entry, 2, 1))), levels(CInt(Mid(entry, 3, 1))))
                        FillSquare(swatches, swatchColour, px, py, 7)
                        ' An 8-bit palette holds 256 entries; later codes are still drawn but not
                        ' added to it.
                        If cnt < 256 Then
                            pal.Entries(cnt) = swatchColour
                        End If
                        px = px + 8
                        cnt = cnt + 1
                    End If
                Next
                colourCodes = colourCodes & vbCrLf
                py = py + 8
            End If
        Next
        ' The Palette getter returns a copy, so the edited entries only take effect once assigned
        ' back.
        indexed.Palette = pal
        indexed.Save(Path.Combine(strPAT, "pal2img.png"), Imaging.ImageFormat.Png)
        swatches.Save(Path.Combine(strPAT, "pal2img.bmp"), System.Drawing.Imaging.ImageFormat.Bmp)
        swatches.Dispose()
        indexed.Dispose()
        TxtOut(strPAT & "\pal2img.txt", colourCodes)
        Return colourCodes
    End Function

    Private Sub FillSquare(ByRef bmp As System.Drawing.Bitmap, ByVal colwrk As System.Drawing.Color, ByVal intX As Integer, ByVal intY As Integer, ByVal intS As Integer)
        ' Fills an intS square from (intX, intY); with size 7 at an 8-pixel stride one pixel gap
        ' stays between cells, and the last cell ends at x 126.
        For x = 0 To intS - 1
            For y = 0 To intS - 1
                bmp.SetPixel((intX + x), (intY + y), colwrk)
            Next
        Next
    End Sub

    Private Sub TxtOut(ByVal strFLE As String, ByVal strTXT As String)
        Try
            ' False overwrites any existing file; errors are ignored, so the caller still returns
            ' its text.
            Dim sw As New StreamWriter(strFLE, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
            sw.Write(strTXT)
            sw.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Function Num2RGB(ByVal Num As String) As String
        For i As Integer = 0 To UBound(tableLines)
            ' Characters 5 to 8 of a table line are the number key; the first matching line wins.
            If Mid(tableLines(i), 5, 4) = Num Then Return tableLines(i)
        Next
        Return "000"
    End Function
    Private Function RGB2Num(ByVal RGBCode As String) As String
        For i As Integer = 0 To UBound(tableLines)
            If Mid(tableLines(i), 1, 3) = RGBCode Then Return tableLines(i)
        Next
        Return "0000"
    End Function
End Class
