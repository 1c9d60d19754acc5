' Stand-in for AForge.NET's imaging (AForge.Imaging, AForge.Imaging.Filters): loading a picture
' without locking its file, and the Canny edge detector, which the program only constructs.
Imports System.IO

Namespace AForge.Imaging

    Public NotInheritable Class Image
        Private Sub New()
        End Sub

        ''' <summary>Loads a picture as a new Bitmap; the file is closed again, so it can be deleted.</summary>
        Public Shared Function FromFile(fileName As String) As Bitmap
            Using ms As New MemoryStream(File.ReadAllBytes(fileName)),
                  img = System.Drawing.Image.FromStream(ms)
                Return New Bitmap(img)
            End Using
        End Function
    End Class

End Namespace

Namespace AForge.Imaging.Filters

    ''' <summary>The program only constructs it; no filtering is done with it.</summary>
    Public Class CannyEdgeDetector
    End Class

End Namespace
