Public Class frmImage
    ''' <summary>
    ''' Must be set before Load; EnlargePct is a percentage of the primary screen size.
    ''' </summary>
    Public cfgConfiguration As Configuration

    'resize the image to fit max screen siize
    Private Sub frmImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim orig As New Bitmap(gstrImagePath)

        Dim intHeight, intWidth As Integer

        'resize image based on screen size
        If orig.Width > orig.Height Then
            ' For example, a screen 1920 wide, EnlargePct 80 and a 1000x500 image give 1536x768.
            intWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width * (cfgConfiguration.EnlargePct / 100)
            intHeight = intWidth * orig.Height / orig.Width

            ' A wide image can still come out taller than the screen, so it is sized by height
            ' instead.
            If intHeight > System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height Then
                intHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * (cfgConfiguration.EnlargePct / 100)
                intWidth = intHeight * orig.Width / orig.Height
            End If

        Else
            intHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * (cfgConfiguration.EnlargePct / 100)
            intWidth = intHeight * orig.Width / orig.Height
        End If

        Dim bmpImage As New Bitmap(intWidth, intHeight)

        Dim gin As Graphics = Graphics.FromImage(bmpImage)
        gin.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        gin.DrawImage(orig, New Rectangle(0, 0, intWidth, intHeight), _
                     New Rectangle(0, 0, orig.Width, orig.Height), _
                      GraphicsUnit.Pixel)

        ' The picture box keeps this bitmap, so only the local reference is dropped.
        Me.picImage.Image = bmpImage
        gin.Dispose()
        bmpImage = Nothing

        orig.Dispose()
        'center the form
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2


    End Sub

    'close the image form on click
    Private Sub picImage_Click(sender As Object, e As EventArgs) Handles picImage.Click
        ' The resized bitmap made in Load is released with the form.
        Dim imgShown As Image = Me.picImage.Image
        Me.picImage.Image = Nothing
        imgShown.Dispose()
        ' The form has no border, so clicking the picture is how it closes. Close ends the dialog
        ' and re-enables its owner under Mono too; Dispose alone does not.
        Me.Close()
        Me.Dispose()
    End Sub

    Public Sub ResizeImage(ByVal dir As String, ByVal fileName As String, ByVal percentResize As Double)

        Dim orig As New Bitmap("C:\" & dir & "\" & fileName)

        ' percentResize is a fraction to shrink by: 0.25 turns 800x600 into 600x450.
        Dim width As Integer = orig.Width - (orig.Width * percentResize)
        Dim height As Integer = orig.Height - (orig.Height * percentResize)

        Dim bmpImage As New Bitmap(width, height)

        Dim gin As Graphics = Graphics.FromImage(bmpImage)
        gin.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        gin.DrawImage(orig, New Rectangle(0, 0, width, height), _
                     New Rectangle(0, 0, orig.Width, orig.Height), _
                      GraphicsUnit.Pixel)

        gin.Dispose()
        ' The source bitmap holds its file open, so it is disposed before saving over that path.
        orig.Dispose()

        bmpImage.Save("C:\" & dir & "\" & fileName, System.Drawing.Imaging.ImageFormat.Jpeg)

        bmpImage.Dispose()

    End Sub

End Class
