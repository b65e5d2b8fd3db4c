''' <summary>
''' Reads the library's strings and images from Resources.resx, which the build embeds as
''' ZalbeLor.Resources. One ResourceManager serves every lookup.
''' </summary>
Public Class ResCode

    Private Shared ReadOnly moResourceManager As New System.Resources.ResourceManager("ZalbeLor.Resources", GetType(ResCode).Assembly)

    ''' <summary>
    ''' The string of that name for the current UI culture, with {0}, {1}... filled from sValues.
    ''' </summary>
    Public Shared Function GetResourceString(ByVal sIdentifier As String, ParamArray sValues() As String) As String
        Return String.Format(moResourceManager.GetString(sIdentifier), sValues)
    End Function

    ''' <summary>
    ''' The PNG of that name for the culture named by sCulture, falling back to the neutral
    ''' resources, decoded into a frozen BitmapImage that any window may share.
    ''' </summary>
    Public Shared Function GetPNGBitmapImage(ByVal sName As String, ByVal sCulture As String) As System.Windows.Media.ImageSource
        Dim oBytes As Byte() = moResourceManager.GetObject(sName, System.Globalization.CultureInfo.GetCultureInfo(sCulture))
        Dim oImage As New System.Windows.Media.Imaging.BitmapImage()

        oImage.BeginInit()
        oImage.CacheOption = System.Windows.Media.Imaging.BitmapCacheOption.OnLoad
        oImage.StreamSource = New System.IO.MemoryStream(oBytes)
        oImage.EndInit()
        oImage.Freeze()
        Return oImage
    End Function

End Class
