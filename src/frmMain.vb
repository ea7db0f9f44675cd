''' <summary>
''' Builds a printable counter strip from a loaded or pasted picture.
''' </summary>
Public Class frmMain
    Dim mCurrentBitmap As Bitmap

    ''' <summary>
    ''' 200 dpi / 25.4 mm per inch is about 7.87; keep this in step with the SetResolution(200, 200)
    ''' call below.
    ''' </summary>
    Const SCALINGRATIO As Double = 7.87 'pixels per mm, given tif resolution of 200dpi

    Dim mDefaultName As String
    Dim mCounter As Long

    Private Sub tsbOpen_Click(sender As Object, e As EventArgs) Handles tsbOpen.Click
        OpenFile()
    End Sub

    Private Sub OpenFile()
        Dim result As DialogResult
        result = ofdInput.ShowDialog(Me)

        If result = Windows.Forms.DialogResult.OK Then
            Dim previousBitmap As Bitmap = mCurrentBitmap
            mCurrentBitmap = New Bitmap(ofdInput.FileName)
            mDefaultName = System.IO.Path.GetFileNameWithoutExtension(ofdInput.FileName)
            picMain.Image = mCurrentBitmap
            If previousBitmap IsNot Nothing Then previousBitmap.Dispose()
        End If
    End Sub

    Private Sub tsbMakeSingleCounter_Click(sender As Object, e As EventArgs) Handles tsbMakeSingleCounter.Click
        MakeCounter()
    End Sub

    Private Sub MakeCounter()
        If mCurrentBitmap Is Nothing Then Exit Sub

        'Rescale the image: aspect ratio intact, base set to set width, in mm
        Dim baseSize As Integer 'width in mm
        Dim newRatio As Double
        If rad20mm.Checked Then
            baseSize = 20
        ElseIf rad25mm.Checked Then
            baseSize = 25
        Else
            ' Val yields 0 for a cancelled or non-numeric entry, which aborts here.
            baseSize = CInt(Val(InputBox("Enter base size in mm:", , "50")))
            If baseSize = 0 Then Exit Sub
        End If
        'baseSize is in mm, so convert to pixels
        '200 dpi file => scale by 7.87px/mm

        newRatio = baseSize * SCALINGRATIO / mCurrentBitmap.Width
        ' e.g. 25 mm gives CInt(196.75) = 197 px wide; a 400 x 600 source then gets CInt(0.491875
        ' * 600) = 295 px high.
        Dim newSize As New Size(CInt(baseSize * SCALINGRATIO), CInt(newRatio * mCurrentBitmap.Height))

        Dim descaleImage As New Bitmap(mCurrentBitmap, newSize)

        Dim frontImage As New Bitmap(descaleImage)
        ' Rotate180FlipX amounts to a vertical flip only, so this copy prints upside down and
        ' folds back-to-back with the upright descaleImage.
        frontImage.RotateFlip(RotateFlipType.Rotate180FlipX)

        If chkGreyscale.Checked Then
            ' Only the flipped copy is greyed; descaleImage keeps its colour.
            frontImage = ConvertToGrayscale(frontImage)
        End If

        Dim backImage As Bitmap

        If chk40KBase.Checked Then
            backImage = New Bitmap(My.Resources.Base_40K)
        Else
            backImage = New Bitmap(My.Resources.Base_Fantasy)
        End If

        newRatio = baseSize * SCALINGRATIO / backImage.Width
        newSize = New Size(CInt(baseSize * SCALINGRATIO), CInt(newRatio * backImage.Height))

        'Rescale base to size
        backImage = New Bitmap(backImage, newSize)

        'Make new blank bitmap, four deep
        Dim newWidth As Integer = CInt(baseSize * SCALINGRATIO)
        ' frontImage is a copy of descaleImage, so both share one height; stacked order is base,
        ' flipped back, upright image, base.
        Dim newHeight As Integer = (backImage.Height * 2) + (descaleImage.Height * 2)
        Dim fullCounter As New Bitmap(newWidth, newHeight)

        'We now have the three pictures: fullCounter, frontImage, backImage
        'Line them up in the resulting images

        Dim i, j As Integer
        Dim top As Integer

        ' Every strip was scaled to newWidth px, so one column range fits all four copies.
        For i = 0 To newWidth - 1
            For j = 0 To backImage.Height - 1
                fullCounter.SetPixel(i, j, backImage.GetPixel(i, j))
            Next
        Next
        top = backImage.Height
        For i = 0 To newWidth - 1
            For j = 0 To frontImage.Height - 1
                fullCounter.SetPixel(i, top + j, frontImage.GetPixel(i, j))
            Next
        Next
        top = top + frontImage.Height
        For i = 0 To newWidth - 1
            For j = 0 To descaleImage.Height - 1
                fullCounter.SetPixel(i, top + j, descaleImage.GetPixel(i, j))
            Next
        Next
        top = top + descaleImage.Height
        For i = 0 To newWidth - 1
            For j = 0 To backImage.Height - 1
                fullCounter.SetPixel(i, top + j, backImage.GetPixel(i, j))
            Next
        Next

        'Check if we want a rank, if so, arrange accordingly
        If radRankSingle.Checked Then

        Else
            'Set size of new image
            Dim numImages As Integer
            If radRank5.Checked Then
                numImages = 5
            Else
                numImages = 10
            End If

            ' Counters sit side by side, e.g. 157 px (20 mm) x 10 = 1570 px wide.
            Dim rank As New Bitmap(newWidth * numImages, fullCounter.Height)
            For x As Integer = 0 To numImages - 1
                For i = 0 To newWidth - 1
                    For j = 0 To fullCounter.Height - 1
                        rank.SetPixel((x * newWidth) + i, j, fullCounter.GetPixel(i, j))
                    Next
                Next
            Next
            fullCounter = rank
        End If

        'Set DPI for printing
        fullCounter.SetResolution(200, 200)

        'Now output a file and print
        Dim outName As String
        outName = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), mDefaultName & ".tif")
        fullCounter.Save(outName, System.Drawing.Imaging.ImageFormat.Tiff)
        Diagnostics.Process.Start(outName)

    End Sub

    ''' <summary>
    ''' Returns a new opaque bitmap of the same size; source alpha is dropped. The weights sum to 1,
    ''' so luma stays within 0 to 255.
    ''' </summary>
    Public Function ConvertToGrayscale(source As Bitmap) As Bitmap

        ' Make an identical size bitmap that we can draw the grayscale version into
        Dim grayscale As New Bitmap(source.Width, source.Height)

        For y As Integer = 0 To grayscale.Height - 1
            For x As Integer = 0 To grayscale.Width - 1

                ' get one pixel from the image
                Dim c As Color = source.GetPixel(x, y)

                ' create a grayscale version of the pixel by taking the weighted average
                ' of the red, green and blue values
                Dim luma As Integer = CInt(c.R * 0.3 + c.G * 0.59 + c.B * 0.11)

                ' set the new image's pixel to the grayscale version
                grayscale.SetPixel(x, y, Color.FromArgb(luma, luma, luma))

            Next
        Next

        Return grayscale

    End Function


    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub tsbPaste_Click(sender As Object, e As EventArgs) Handles tsbPaste.Click
        If Clipboard.ContainsImage Then
            ' mCurrentBitmap gets its own copy below, apart from the image shown.
            picMain.Image = CType(Clipboard.GetData(DataFormats.Bitmap), Bitmap)
            mCounter = mCounter + 1
            mDefaultName = "Counter" & mCounter
            mCurrentBitmap = New Bitmap(picMain.Image)

        Else
            Beep()
        End If
    End Sub
End Class
