Imports System.Threading
Public Class frmEnding

    ''' <summary>
    ''' Runs once, on first display; both five-second sleeps hold the UI thread, so the form neither
    ''' responds nor repaints, save the panel's one Refresh that shows the credits between them.
    ''' </summary>
    Private Sub frmEnding_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'uses the graphics class to draw images on the form
        Dim g As Graphics = pnlEnding.CreateGraphics()
        'uses the bitmap object for the image
        Dim ImageFile As New Bitmap("../Images/credits.png")
        'formats the image and the timing for when the image will show until the application closes
        Thread.Sleep(5000)
        ' Drawn once rather than in Paint, so a repaint erases it.
        g.DrawImageUnscaled(ImageFile, 0, 0)
        pnlEnding.Refresh()
        Thread.Sleep(5000)
        g.Dispose()
        ImageFile.Dispose()
        Me.Close()
    End Sub
End Class
