' Stand-in for WPF's System.Windows.Media.Imaging (PresentationCore), which Mono does not have:
' only the members that Form1 calls. The photo's EXIF is read by the MetadataExtractor package.
Imports System.IO
Imports MetadataExtractor
Imports MetadataExtractor.Formats.Exif
Imports MetadataExtractor.Formats.Jpeg

Namespace Global.System.Windows.Media.Imaging

    Public Enum BitmapCreateOptions
        PreservePixelFormat
    End Enum

    Public Enum BitmapCacheOption
        [Default]
    End Enum

    Public Class JpegBitmapDecoder
        Public ReadOnly Property Frames As New List(Of BitmapSource)

        Public Sub New(ByVal bitmapStream As Stream, ByVal createOptions As BitmapCreateOptions, ByVal cacheOption As BitmapCacheOption)
            Frames.Add(New BitmapSource(New BitmapMetadata(JpegMetadataReader.ReadMetadata(bitmapStream))))
        End Sub
    End Class

    Public Class BitmapSource
        Public ReadOnly Property Metadata As BitmapMetadata

        Public Sub New(ByVal metadata As BitmapMetadata)
            Me.Metadata = metadata
        End Sub
    End Class

    Public Class BitmapMetadata
        ' The EXIF Model tag; Nothing when the photo has none.
        Public ReadOnly Property CameraModel As String
        ' When the photo was taken, as WPF gives it: the date in the current culture; Nothing when unknown.
        Public ReadOnly Property DateTaken As String

        Public Sub New(ByVal directories As IEnumerable(Of MetadataExtractor.Directory))
            Dim ifd0 = directories.OfType(Of ExifIfd0Directory)().FirstOrDefault()
            If ifd0 IsNot Nothing Then CameraModel = ifd0.GetString(ExifDirectoryBase.TagModel)
            Dim subIfd = directories.OfType(Of ExifSubIfdDirectory)().FirstOrDefault()
            Dim taken As DateTime
            If subIfd IsNot Nothing AndAlso (subIfd.TryGetDateTime(ExifDirectoryBase.TagDateTimeOriginal, taken) OrElse
                                             subIfd.TryGetDateTime(ExifDirectoryBase.TagDateTimeDigitized, taken)) Then
                DateTaken = taken.ToString()
            End If
        End Sub
    End Class

End Namespace
