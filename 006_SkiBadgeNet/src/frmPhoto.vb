' A modal picker that shows the sample photos Photo1.jpg and Photo2.jpg from
' Config.PhotoSamplePath. Clicking one stores its path and closes the form, and ChoosePhoto
' returns that path, or Nothing if the form was closed without a click.
Imports System.IO

Partial Friend Class frmPhoto

  Private _selectedPhoto As String

  Public Shared Function ChoosePhoto() As String
    Using form As New frmPhoto
      form.ShowDialog()
      Return form._selectedPhoto
    End Using
  End Function

  Private Sub picPhoto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPhoto1.Click
    ' If the file is missing at click time, the stored choice is Nothing.
    _selectedPhoto = PhotoFilename(1)
    Close()
  End Sub

  Private Sub picPhoto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPhoto2.Click
    _selectedPhoto = PhotoFilename(2)
    Close()
  End Sub

  Private Sub frmPhoto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Array slot i shows photo number i + 1, so picPhoto1 gets Photo1.jpg.
    Dim photos() As PictureBox = {picPhoto1, picPhoto2}

    For i As Integer = 0 To photos.Length - 1
      Dim photo As String = PhotoFilename(i + 1)

      ' A missing file leaves its picture box empty.
      If Not String.IsNullOrEmpty(photo) Then
        photos(i).Load(photo)
      End If

    Next
  End Sub

  Private Function PhotoFilename(ByVal index As Integer) As String
    ' An unset sample path yields Nothing instead of a path built from an empty folder.
    If String.IsNullOrEmpty(Config.PhotoSamplePath) Then Return Nothing

    Dim filename As String = Path.Combine(Config.PhotoSamplePath, "Photo" & index & ".jpg")
    If File.Exists(filename) Then Return filename

    Return Nothing
  End Function
End Class
