''' <summary>
''' Picks an image file, shows it, and on "Sélectionner" raises ImageSelected with the image fitted
''' into SizeX × SizeY (aspect ratio kept).
''' </summary>
Public Class usrPictureBrowser
    Inherits UserControl

    Private mSizeX As Integer
    Private mSizeY As Integer
    Private mImage As Bitmap

    Private WithEvents btnBrowse As New Button
    Private WithEvents btnSelect As New Button
    Private picPreview As New PictureBox

    Public Event ImageSelected(ByVal img As Image)

    Public Property SizeX() As Integer
        Get
            Return mSizeX
        End Get
        Set(ByVal value As Integer)
            mSizeX = value
        End Set
    End Property
    Public Property SizeY() As Integer
        Get
            Return mSizeY
        End Get
        Set(ByVal value As Integer)
            mSizeY = value
        End Set
    End Property

    Public Sub New()
        btnBrowse.Text = "Parcourir..."
        btnBrowse.SetBounds(8, 8, 110, 28)
        btnSelect.Text = "Sélectionner"
        btnSelect.SetBounds(126, 8, 110, 28)
        btnSelect.Enabled = False
        picPreview.SetBounds(8, 44, 640, 280)
        picPreview.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        picPreview.SizeMode = PictureBoxSizeMode.Zoom
        picPreview.BorderStyle = BorderStyle.FixedSingle
        Me.Controls.Add(btnBrowse)
        Me.Controls.Add(btnSelect)
        Me.Controls.Add(picPreview)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlgImage As New OpenFileDialog

        dlgImage.Filter = "Images (*.bmp;*.jpg;*.jpeg;*.gif;*.png)|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
        If dlgImage.ShowDialog() = DialogResult.OK Then
            ' A copy is kept so that the file is not held open.
            Using lFile As Image = Image.FromFile(dlgImage.FileName)
                mImage = New Bitmap(lFile)
            End Using
            picPreview.Image = mImage
            btnSelect.Enabled = True
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim lTools As New cTools

        ' ResizeImage keeps the aspect ratio for a size of 0: the side that is too large sets the
        ' scale.
        If mImage.Width * mSizeY > mImage.Height * mSizeX Then
            RaiseEvent ImageSelected(lTools.ResizeImage(mImage, mSizeX, 0))
        Else
            RaiseEvent ImageSelected(lTools.ResizeImage(mImage, 0, mSizeY))
        End If
    End Sub
End Class
