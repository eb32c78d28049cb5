Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' Copies and scaled copies of pictures, and the clock face metafiles embedded in the program.
''' </summary>
Module ImageUtilities

    ''' <summary>
    ''' An independent copy of the picture, so the caller may dispose the original; Nothing gives
    ''' Nothing.
    ''' </summary>
    Public Function CopyImage(ByVal source As Image) As Image
        If source Is Nothing Then Return Nothing
        Return New Bitmap(source)
    End Function

    ''' <summary>
    ''' A copy scaled to the width, keeping the proportions.
    ''' </summary>
    Public Function ScaleImageToWidth(ByVal source As Image, ByVal width As Integer) As Image
        Return ScaleImage(source, width, CInt(source.Height * width / source.Width))
    End Function

    ''' <summary>
    ''' A copy scaled to the height, keeping the proportions.
    ''' </summary>
    Public Function ScaleImageToHeight(ByVal source As Image, ByVal height As Integer) As Image
        Return ScaleImage(source, CInt(source.Width * height / source.Height), height)
    End Function

    Private Function ScaleImage(ByVal source As Image, ByVal width As Integer, ByVal height As Integer) As Image
        Dim result As New Bitmap(Math.Max(1, width), Math.Max(1, height))
        Using g As Graphics = Graphics.FromImage(result)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.DrawImage(source, 0, 0, result.Width, result.Height)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Loads a metafile embedded in the program by its file name (for example "clockroman.wmf");
    ''' Nothing when there is no such resource.
    ''' </summary>
    Public Function GetMetaImageFromAssembly(ByVal name As String) As Metafile
        Dim memory As New MemoryStream()
        Using stream As Stream = GetType(ImageUtilities).Assembly.GetManifestResourceStream(name)
            If stream Is Nothing Then Return Nothing
            stream.CopyTo(memory)
        End Using
        memory.Position = 0
        ' The metafile reads from the stream, which therefore stays open.
        Return New Metafile(memory)
    End Function

End Module
