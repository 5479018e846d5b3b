Imports Xunit

Public Class Form1Tests

    <Fact>
    Public Sub New_BuildsTheMainWindowWithItsPicture()
        Using frmMain As New Form1
            ' Searching without child controls means PictureBox1 must sit directly on the form, or
            ' indexing the empty result throws.
            Dim picPicture As PictureBox = frmMain.Controls.Find("PictureBox1", False)(0)
            Assert.NotNull(picPicture.Image)
        End Using
    End Sub

End Class
