' Loads images and icons from the application's resources by name and substitutes a fallback
' resource when the name is unknown, then shows them in a PictureBox shrunk to fit. The show
' methods call the loaders, scale down only when the picture is larger than the box, and dispose
' the source once a scaled copy exists.
Imports System
Imports System.Drawing
Imports System.Reflection
Imports System.Resources
Imports System.Windows.Forms
Imports App.Resources

Namespace Imaging
Module ImageLoader

    ''' <summary>
    ''' ResourceManager.GetObject returns Nothing for an unknown name, which makes this a presence
    ''' test.
    ''' </summary>
    Private Function ExistResourcePictureName(ByVal aName As String) As Boolean

        Try
            If Resources.ResourceManager.GetObject(aName) IsNot Nothing Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function
    Public Function LoadImage(ByVal aName As String) As Image

        Try
            If ExistResourcePictureName(aName) Then

                Return CType(Resources.ResourceManager.GetObject(aName), Image)
            Else
                'No Info logo
                Return CType(Resources.ResourceManager.GetObject(BasicResource.RESOURCE_IMAGE_NOT_FOUND), Image)
            End If

        Catch ex As Exception
            'No Info logo
            Return CType(Resources.ResourceManager.GetObject(BasicResource.RESOURCE_IMAGE_NOT_FOUND), Image)
        End Try

    End Function
    ''' <summary>
    ''' Falls back to a different resource than LoadImage does.
    ''' </summary>
    Public Function LoadIcon(ByVal aName As String) As Icon
        Try
            If ExistResourcePictureName(aName) Then

                Return CType(Resources.ResourceManager.GetObject(aName), Icon)
            Else
                'No Info logo
                Return CType(Resources.ResourceManager.GetObject(BasicResource.RESOURCE_SYSTEM_DEFAULT), Icon)
            End If

        Catch ex As Exception
            'No Info logo
            Return CType(Resources.ResourceManager.GetObject(BasicResource.RESOURCE_SYSTEM_DEFAULT), Icon)
        End Try
    End Function

    Public Sub ShowScaledImage(ByVal aPictureBox As PictureBox, ByVal aPicName As String)
        Dim aImage As Image = LoadImage(aPicName)
        If aPictureBox.Image Is aImage Then Return

        ' Keeps the aspect ratio by taking the smaller of the two fit ratios: a 400x200 image in a
        ' 100x100 box gives min(0.25, 0.5) = 0.25, so the result is 100x50. Smaller images are
        ' never enlarged.
        If aImage.Width > aPictureBox.Width OrElse aImage.Height > aPictureBox.Height Then
            Dim ratio As Double = Math.Min(CDbl(aPictureBox.Width) / aImage.Width, CDbl(aPictureBox.Height) / aImage.Height)
            aPictureBox.Image = New Bitmap(aImage, New Size(CInt(aImage.Width * ratio), CInt(aImage.Height * ratio)))
            aImage.Dispose()

        Else
            aPictureBox.Image = aImage
        End If


    End Sub
    Public Sub ShowScaledIcon(ByVal aPictureBox As PictureBox, ByVal aPicName As String)
        Dim aIcon As Icon = LoadIcon(aPicName)
        Dim aImage As Image = aIcon.ToBitmap
        ' ToBitmap produces a separate bitmap, so the icon can be disposed before the image is
        ' used.
        aIcon.Dispose()
        If aPictureBox.Image Is aImage Then Return

        If aImage.Width > aPictureBox.Width OrElse aImage.Height > aPictureBox.Height Then
            Dim ratio As Double = Math.Min(CDbl(aPictureBox.Width) / aImage.Width, CDbl(aPictureBox.Height) / aImage.Height)
            aPictureBox.Image = New Bitmap(aImage, New Size(CInt(aImage.Width * ratio), CInt(aImage.Height * ratio)))
            aImage.Dispose()

        Else
            aPictureBox.Image = aImage
        End If
    End Sub
End Module
End Namespace
