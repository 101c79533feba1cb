Imports System.IO

' Drives Form1 as the program does: shown (Load reads rgb2pal.txt), codes typed, boxes set, 作成 clicked.
Public Class Form1Tests
    ''' <summary>
    ''' The pal2img assembly's folder is where these tests expect to find rgb2pal.txt and every
    ''' output file.
    ''' </summary>
    Shared ReadOnly Dir As String = Path.GetDirectoryName(GetType(pal2img.Form1).Assembly.Location)

    Private Shared Function Create(ByVal codes As String, ByVal threeToFour As Boolean, ByVal hexOnly As Boolean, Optional ByVal copy As Boolean = True) As String
        ' Old outputs are deleted first, so each check reads only what this call wrote; the check
        ' that no bitmap exists after spaces-only input depends on it.
        For Each name As String In {"pal2img'.txt", "pal2img.txt", "pal2img.bmp", "pal2img.png"}
            File.Delete(Path.Combine(Dir, name))
        Next
        Using f As New pal2img.Form1()
            ' Showing the form runs Load, so the table is read before any input is set.
            f.Show()
            f.TextBox1.Text = codes
            f.CheckBox1.Checked = threeToFour
            f.chkHEX.Checked = hexOnly
            f.chkCLIP.Checked = copy
            f.btnCRE.PerformClick()
            Assert.True(f.Label1.Visible)
        End Using
        ' The clipboard is read after the form is disposed, so whatever the click copied must
        ' outlive the form.
        Return Clipboard.GetText()
    End Function

    <Fact>
    Public Sub ThreeDigitCodesBecomePaletteCodes()
        Dim clip As String = Create("707000" & vbLf & "777789100", True, False)
        ' Traced: both input lines are read as one stream cut into threes: 707, 000, 777, 789,
        ' 100. 789 has no match, so its field is empty. That leaves two spaces after 0EEE. Every
        ' field ends in a space, and the line ends with one CrLf.
        Dim expected As String = "0E0E 0000 0EEE  0002 " & vbCrLf
        Assert.Equal(expected, File.ReadAllText(Path.Combine(Dir, "pal2img'.txt")))
        Assert.Equal(expected, clip)
        ' Empty input writes an empty file and clears the clipboard.
        Assert.Equal("", Create("", True, False))
        Assert.Equal("", File.ReadAllText(Path.Combine(Dir, "pal2img'.txt")))
        ' Without rgb2pal.txt every code is unmatched.
        File.Move(Path.Combine(Dir, "rgb2pal.txt"), Path.Combine(Dir, "rgb2pal.bak"))
        Try
            Assert.Equal(" " & vbCrLf, Create("707", True, False))
        Finally
            File.Move(Path.Combine(Dir, "rgb2pal.bak"), Path.Combine(Dir, "rgb2pal.txt"))
        End Try
    End Sub

    <Fact>
    Public Sub PaletteCodesBecomeImagesAndColourCodes()
        Dim clip As String = Create("0E0E 0000 0EEE 000E 00E0 0E00 0222 0444 0666 0888 0AAA 0CCC" & vbLf & "0EEE 0002 0020 0200 0E0F", False, True)
        ' Output wraps after 16 codes whatever the input lines were, so the 17th code, 0E0F, lands
        ' alone on a second line as 000.
        Dim codes As String = "707 000 777 700 070 007 111 222 333 444 555 666 777 100 010 001 " & vbCrLf & "000 " & vbCrLf
        Assert.Equal(codes, File.ReadAllText(Path.Combine(Dir, "pal2img.txt")))
        ' The clipboard gets the same codes with spaces and line breaks stripped.
        Assert.Equal(Replace(Replace(codes, " ", ""), vbCrLf, ""), clip)
        ' Digits 2, 4, 6 … E map to channel values 36, 73, 109 … 255, and the 0E0F code gives
        ' black.
        Dim colours() As Color = {Color.FromArgb(255, 0, 255), Color.FromArgb(0, 0, 0), Color.FromArgb(255, 255, 255), Color.FromArgb(255, 0, 0),
            Color.FromArgb(0, 255, 0), Color.FromArgb(0, 0, 255), Color.FromArgb(36, 36, 36), Color.FromArgb(73, 73, 73), Color.FromArgb(109, 109, 109),
            Color.FromArgb(146, 146, 146), Color.FromArgb(182, 182, 182), Color.FromArgb(219, 219, 219), Color.FromArgb(255, 255, 255),
            Color.FromArgb(36, 0, 0), Color.FromArgb(0, 36, 0), Color.FromArgb(0, 0, 36), Color.FromArgb(0, 0, 0)}
        Using bmp As New Bitmap(Path.Combine(Dir, "pal2img.bmp"))
            ' Each code is an 8-pixel cell, 16 to a row. Seventeen codes need two rows: 128×16.
            Assert.Equal(New Size(128, 16), bmp.Size)
            For i As Integer = 0 To 16
                ' Cell i starts at column i Mod 16 and row i \ 16, so i = 16 starts at (0, 8).
                Dim x As Integer = (i Mod 16) * 8, y As Integer = (i \ 16) * 8
                Assert.Equal(colours(i).ToArgb(), bmp.GetPixel(x, y).ToArgb())
                Assert.Equal(colours(i).ToArgb(), bmp.GetPixel(x + 6, y + 6).ToArgb())
            Next
            ' Pixel (6, 6) has the cell colour but (7, 0) does not, so the last column of a cell
            ' is left unfilled.
            Assert.NotEqual(colours(0).ToArgb(), bmp.GetPixel(7, 0).ToArgb())
        End Using
        Using png As New Bitmap(Path.Combine(Dir, "pal2img.png"))
            ' The PNG has one indexed pixel per code, with the colours in the palette in input
            ' order.
            Assert.Equal(New Size(16, 2), png.Size)
            Assert.Equal(Imaging.PixelFormat.Format8bppIndexed, png.PixelFormat)
            For i As Integer = 0 To 16
                Assert.Equal(colours(i).ToArgb(), png.Palette.Entries(i).ToArgb())
            Next
        End Using
        ' Input of spaces alone makes no image.
        Assert.Equal("", Create("  ", False, True))
        Assert.False(File.Exists(Path.Combine(Dir, "pal2img.bmp")))
    End Sub

    <Fact>
    Public Sub CodesPastThe256thAreDrawnButNotInThePalette()
        Create(String.Concat(Enumerable.Repeat("0E0E", 257)), False, True)
        Using bmp As New Bitmap(Path.Combine(Dir, "pal2img.bmp"))
            ' With 257 codes there are 17 rows of 8 pixels, giving a height of 136. The 257th code
            ' still shows in cell (0, 128).
            Assert.Equal(New Size(128, 136), bmp.Size)
            Assert.Equal(Color.FromArgb(255, 0, 255).ToArgb(), bmp.GetPixel(0, 128).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ClipboardIsLeftAloneUnlessCopyIsTicked()
        Clipboard.SetText("before")
        ' With copy unticked, the text set just before the click is still on the clipboard.
        Assert.Equal("before", Create("707", True, True, False))
    End Sub
End Class
