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

    <Fact>
    Public Sub StartsWithTitleAndToolbarImages()
        Assert.Equal("Counter Maker", mForm.Text)
        Assert.True(mForm.Visible)
        For Each button As ToolStripButton In {mForm.tsbOpen, mForm.tsbPaste, mForm.tsbMakeSingleCounter}
            Assert.Equal(New Size(16, 16), button.Image.Size)
        Next
    End Sub
End Class
