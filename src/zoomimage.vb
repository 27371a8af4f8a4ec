''' <summary>
''' Window that shows a region cropped from Form1's picture in picb.
''' </summary>
Public Class zoomimage

End Class
