Option Strict On
Option Explicit On

''' <summary>
''' Shows the overworld map image and saves it as a bitmap or a JPEG.
''' </summary>
Public Class frmShowMap
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click

        If cdgSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' FilterIndex starts at 1 and follows the order in cdgSave.Filter: bitmap, low quality
            ' JPEG, high quality JPEG.
            If cdgSave.FilterIndex = 1 Then
                'bmp
                picMap.Image.Save(cdgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            ElseIf cdgSave.FilterIndex = 2 Then
                'low quality jpg

                Dim jpgInfo As System.Drawing.Imaging.ImageCodecInfo
                ' Finds the JPEG encoder by its MIME type. If more than one matches, the last one
                ' is used.
                For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
                    If codec.MimeType = "image/jpeg" Then
                        jpgInfo = codec
                    End If
                Next codec

                ' Create an EncoderParameters object.
                ' An EncoderParameters object has an array of EncoderParameter
                ' objects. In this case, there is only one
                ' EncoderParameter object in the array.
                Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters()
                ' Quality runs from 0 to 100. A lower value gives a smaller file with more
                ' artifacts.
                myEncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter((System.Drawing.Imaging.Encoder.Quality), 10L)

                ' Save the bitmap as a JPEG file with quality level 10.
                picMap.Image.Save(cdgSave.FileName, jpgInfo, myEncoderParameters)
            ElseIf cdgSave.FilterIndex = 3 Then
                'high quality jpg

                Dim jpgInfo As System.Drawing.Imaging.ImageCodecInfo
                For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
                    If codec.MimeType = "image/jpeg" Then
                        jpgInfo = codec
                    End If
                Next codec

                ' Create an EncoderParameters object.
                ' An EncoderParameters object has an array of EncoderParameter
                ' objects. In this case, there is only one
                ' EncoderParameter object in the array.
                Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters()
                ' Still a small value on the 0 to 100 scale, but less lossy than the low-quality
                ' choice of 10.
                myEncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter((System.Drawing.Imaging.Encoder.Quality), 25L)

                ' Save the bitmap as a JPEG file with quality level 25.
                picMap.Image.Save(cdgSave.FileName, jpgInfo, myEncoderParameters)

            End If
        End If

    End Sub

    ''' <summary>
    ''' One screen is 256 by 240 pixels.
    ''' </summary>
    Private ReadOnly ScreenSize As New Size(256, 240)
End Class
