''' <summary>
''' Drives frmMain as a user does: radio buttons, check boxes and toolbar clicks. Modal dialogs are
''' answered by a timer started before the click.
''' </summary>
Public Class frmMainTests
    Implements IDisposable

    ' A flat colour, so the picture's top and bottom halves are alike; its luma is 88.
    Shared ReadOnly PictureColour As Color = Color.FromArgb(200, 40, 40)
    Shared ReadOnly Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

    ReadOnly mName As String = "CounterMakerTest_" & Guid.NewGuid().ToString("N")
    ' The picture has a folder of its own, which the open dialog lists.
    ReadOnly mFolder As String = Path.Combine(Path.GetTempPath(), mName)
    ReadOnly mPicturePath As String = Path.Combine(mFolder, mName & ".png")
    ReadOnly mCounterPath As String = Path.Combine(Desktop, mName & ".tif")
    ReadOnly mForm As New frmMain

    Public Sub New()
        Directory.CreateDirectory(Desktop)
        Directory.CreateDirectory(mFolder)
        ' 40 x 60 px: at 20 mm it is scaled to 157 x 236 px.
        Using picture As New Bitmap(40, 60), g As Graphics = Graphics.FromImage(picture)
            g.Clear(PictureColour)
            picture.Save(mPicturePath, Imaging.ImageFormat.Png)
        End Using
        mForm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
        Directory.Delete(mFolder, True)
        File.Delete(mCounterPath)
    End Sub

    Private Sub AnswerNextDialog(answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 200}
        Dim seenReady As Boolean
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    ' PerformClick does nothing until the button can be selected, that is, the dialog is
                    ' shown. Mono's file dialog hangs when it closes while it still draws its thumbnails,
                    ' so the answer waits one more tick.
                    If dialog IsNot mForm AndAlso dialog.AcceptButton IsNot Nothing AndAlso
                            CType(dialog.AcceptButton, Control).CanSelect Then
                        If seenReady Then
                            timer.Dispose()
                            answer(dialog)
                        End If
                        seenReady = True
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    Private Sub OpenPicture()
        mForm.ofdInput.FileName = mPicturePath
        AnswerNextDialog(Sub(dialog) dialog.AcceptButton.PerformClick())
        mForm.tsbOpen.PerformClick()
    End Sub

    Private Sub MakeCounter()
        Try
            mForm.tsbMakeSingleCounter.PerformClick()
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono cannot open the saved file with Process.Start; the file is written before that.
        End Try
    End Sub

    Private Function ReadCounter() As Bitmap
        Using saved As New Bitmap(mCounterPath)
            Return New Bitmap(saved)
        End Using
    End Function

    Private Shared Function BaseColour(base As Bitmap) As Color
        Return base.GetPixel(base.Width \ 2, base.Height \ 2)
    End Function

    <Fact>
    Public Sub StartsWithTitleAndToolbarImages()
        Assert.Equal("Counter Maker", mForm.Text)
        Assert.True(mForm.Visible)
        For Each button As ToolStripButton In {mForm.tsbOpen, mForm.tsbPaste, mForm.tsbMakeSingleCounter}
            Assert.Equal(New Size(16, 16), button.Image.Size)
        Next
    End Sub

    <Fact>
    Public Sub DefaultsMakeSingleCounterOnGrassWithGreyBack()
        OpenPicture()
        MakeCounter()

        Using counter As Bitmap = ReadCounter()
            ' 20 mm: 157 px wide; the 200 x 40 base becomes 31 px high, the picture 236 px.
            Assert.Equal(New Size(157, 2 * 31 + 2 * 236), counter.Size)
            Dim grass As Color = BaseColour(Global.CounterMaker.My.Resources.Resources.Base_Fantasy)
            Assert.Equal(grass.ToArgb(), counter.GetPixel(78, 15).ToArgb())
            Assert.Equal(Color.FromArgb(88, 88, 88).ToArgb(), counter.GetPixel(78, 31 + 118).ToArgb())
            Assert.Equal(PictureColour.ToArgb(), counter.GetPixel(78, 31 + 236 + 118).ToArgb())
            Assert.Equal(grass.ToArgb(), counter.GetPixel(78, 31 + 2 * 236 + 15).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub RankOfFiveOnSpaceBaseWithColourBack()
        mForm.rad25mm.Checked = True
        mForm.radRank5.Checked = True
        mForm.chk40KBase.Checked = True
        mForm.chkGreyscale.Checked = False
        OpenPicture()
        MakeCounter()

        Using counter As Bitmap = ReadCounter()
            ' 25 mm: 197 px a counter, the base 39 px high and the picture 295 px.
            Assert.Equal(New Size(197 * 5, 2 * 39 + 2 * 295), counter.Size)
            Dim space As Color = BaseColour(Global.CounterMaker.My.Resources.Resources.Base_40K)
            Assert.Equal(space.ToArgb(), counter.GetPixel(98, 20).ToArgb())
            Assert.Equal(PictureColour.ToArgb(), counter.GetPixel(98, 39 + 147).ToArgb())
            For x As Integer = 1 To 4
                For y As Integer = 0 To counter.Height - 1 Step 7
                    Assert.Equal(counter.GetPixel(98, y), counter.GetPixel(x * 197 + 98, y))
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CustomSizeIsTakenFromTheInputBox()
        mForm.radCustom.Checked = True
        mForm.radRank10.Checked = True
        OpenPicture()

        AnswerNextDialog(Sub(dialog) TypeAndAccept(dialog, "abc"))
        MakeCounter()
        Assert.False(File.Exists(mCounterPath), "no size was typed, yet a counter was written")

        AnswerNextDialog(Sub(dialog) TypeAndAccept(dialog, "30"))
        MakeCounter()
        Using counter As Bitmap = ReadCounter()
            ' 30 mm: 236 px a counter, ten side by side.
            Assert.Equal(236 * 10, counter.Width)
        End Using
    End Sub

    Private Shared Sub TypeAndAccept(dialog As Form, typed As String)
        Dim box As TextBox = FindTextBox(dialog)
        box.Text = typed
        dialog.AcceptButton.PerformClick()
    End Sub

    Private Shared Function FindTextBox(parent As Control) As TextBox
        For Each child As Control In parent.Controls
            If TypeOf child Is TextBox Then Return CType(child, TextBox)
            Dim found As TextBox = FindTextBox(child)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub NothingIsMadeWithoutAPicture()
        Clipboard.Clear()
        mForm.tsbPaste.PerformClick()
        Assert.Null(mForm.picMain.Image)

        Dim before As String() = Directory.GetFiles(Desktop)
        MakeCounter()
        Assert.Equal(before, Directory.GetFiles(Desktop))
    End Sub

    <Fact>
    Public Sub GreyscaleUsesLumaWeightsAndIsOpaque()
        Using source As New Bitmap(3, 1)
            source.SetPixel(0, 0, Color.FromArgb(128, 100, 0, 0))
            source.SetPixel(1, 0, Color.FromArgb(128, 0, 100, 0))
            source.SetPixel(2, 0, Color.FromArgb(128, 0, 0, 100))
            Using grey As Bitmap = mForm.ConvertToGrayscale(source)
                Assert.Equal(Color.FromArgb(30, 30, 30).ToArgb(), grey.GetPixel(0, 0).ToArgb())
                Assert.Equal(Color.FromArgb(59, 59, 59).ToArgb(), grey.GetPixel(1, 0).ToArgb())
                Assert.Equal(Color.FromArgb(11, 11, 11).ToArgb(), grey.GetPixel(2, 0).ToArgb())
            End Using
        End Using
    End Sub
End Class
