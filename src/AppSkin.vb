' Exposes skin settings held in DorreRen as bindable properties of one class, so sizes, margins,
' colours, images and prompts can be bound from one object. Size getters read a base from
' DorreRen, scale it by the shared SizeFactor percentage and cache the result per instance, while
' pass-through getters return DorreRen's current value on each read. The constructor subscribes to
' DorreRen's change notices, and SharedPropertyChanged either relays them under this class's
' property names or, for a SizeFactor change, calls ResetValues to clear the size caches and
' re-announce them. The shared SetSizeFromAppSkin looks up an instance stored under the resource
' key MyAppSkin to scale a window and fit it to its screen.
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Media

''' <summary>
''' Shared look-and-feel values for binding. Most values come from DorreRen. Sizes are scaled by
''' SizeFactor as a percentage and cached per instance, where a cached 0 means "not yet computed".
''' </summary>
Public Class AppSkin
    Implements INotifyPropertyChanged

    Private mnDefaultFontSize As Integer = 0
    ''' <summary>
    ''' DefaultTextBoxHeight, DefaultTextBoxDoubleHeight and DefaultTextBoxShortHeight read this
    ''' property, not DorreRen, so a value set here also feeds their next computation whenever their
    ''' own caches are empty.
    ''' </summary>
    Public Property DefaultFontSize As Integer
        Get
            ' A negative cached value also counts as computed. Only 0 triggers a reload.
            If mnDefaultFontSize <> 0 Then Return mnDefaultFontSize
            ' SizeFactor is read first, so a stored factor of 0 is turned into 100 in DorreRen
            ' before the multiplication uses it, even when the font base later turns out to be 0.
            Dim nSizeFactor As Integer = SizeFactor
            ' The field briefly holds the unscaled base. The next line overwrites it with the
            ' scaled value before anything reads it.
            mnDefaultFontSize = DorreRen.DefaultFontSize
            ' "/" is floating division, so the percentage is not truncated: a base of 12 at a
            ' factor of 110 gives 13.2, stored as 13. Halves round up, so 15 at 110 (16.5) gives
            ' 17. If DorreRen.DefaultFontSize is 0 the result is 0 and stays uncached, so every
            ' read recomputes.
            mnDefaultFontSize = Math.Round(mnDefaultFontSize * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnDefaultFontSize
        End Get
        Set(value As Integer)
            ' A set value is stored as is, without scaling, and later reads return it until
            ' ResetValues runs. Setting 0 empties the cache, so the next read recomputes from
            ' DorreRen.
            mnDefaultFontSize = value
        End Set
    End Property
    Private mnDefaultTextBoxHeight As Integer = 0
    ''' <summary>
    ''' Derived from the already scaled DefaultFontSize, so the factor is applied once, through that
    ''' property, and is not multiplied in again here.
    ''' </summary>
    Public Property DefaultTextBoxHeight As Integer
        Get
            If mnDefaultTextBoxHeight <> 0 Then Return mnDefaultTextBoxHeight
            Dim nSizeFactor As Integer = SizeFactor
            ' Example: a DefaultFontSize of 13 gives 2 * 13 - 1 = 25. If DefaultFontSize is 0, the
            ' result is -1. That is not the 0 sentinel, so -1 is cached and returned until
            ' ResetValues.
            mnDefaultTextBoxHeight = DefaultFontSize
            mnDefaultTextBoxHeight = 2 * mnDefaultTextBoxHeight - 1 ' Typical slightly oversized home made boxes
            Return mnDefaultTextBoxHeight
        End Get
        Set(value As Integer)
            mnDefaultTextBoxHeight = value
        End Set
    End Property
    Private mnDefaultTextBoxBigHeight As Integer = 0
    Public Property DefaultTextBoxBigHeight As Integer
        Get
            If mnDefaultTextBoxBigHeight <> 0 Then Return mnDefaultTextBoxBigHeight
            Dim nSizeFactor As Integer = SizeFactor
            ' Built from BigFontSize, so it follows that property's cache and any value set on it.
            ' A BigFontSize of 16 gives 2 * 16 - 1 = 31.
            mnDefaultTextBoxBigHeight = BigFontSize
            mnDefaultTextBoxBigHeight = 2 * mnDefaultTextBoxBigHeight - 1 ' Typical slightly oversized home made boxes
            Return mnDefaultTextBoxBigHeight
        End Get
        Set(value As Integer)
            mnDefaultTextBoxBigHeight = value
        End Set
    End Property
    Private mnDefaultTextBoxDoubleHeight As Integer = 0
    Public Property DefaultTextBoxDoubleHeight As Integer
        Get
            If mnDefaultTextBoxDoubleHeight <> 0 Then Return mnDefaultTextBoxDoubleHeight
            Dim nSizeFactor As Integer = SizeFactor
            ' A DefaultFontSize of 13 gives 2 * 13 + 8 = 34. A DefaultFontSize of 0 still gives 8,
            ' which is then cached.
            mnDefaultTextBoxDoubleHeight = DefaultFontSize
            mnDefaultTextBoxDoubleHeight = 2 * mnDefaultTextBoxDoubleHeight + 8 ' factor of 2 plus a little extra
            Return mnDefaultTextBoxDoubleHeight
        End Get
        Set(value As Integer)
            mnDefaultTextBoxDoubleHeight = value
        End Set
    End Property
    Private mnDefaultTextBoxShortHeight As Integer = 0
    Public Property DefaultTextBoxShortHeight As Integer
        Get
            If mnDefaultTextBoxShortHeight <> 0 Then Return mnDefaultTextBoxShortHeight
            Dim nSizeFactor As Integer = SizeFactor
            ' A DefaultFontSize of 13 gives 24, one less than DefaultTextBoxHeight for the same
            ' font.
            mnDefaultTextBoxShortHeight = DefaultFontSize
            mnDefaultTextBoxShortHeight = 2 * mnDefaultTextBoxShortHeight - 2 ' Typical slightly oversized home made boxes
            Return mnDefaultTextBoxShortHeight
        End Get
        Set(value As Integer)
            mnDefaultTextBoxShortHeight = value
        End Set
    End Property
    Private mnDefaultButtonWidth60 As Integer = 0
    ''' <summary>
    ''' Each DefaultButtonWidth property scales a fixed base equal to the number in its name, using
    ''' the same steps with only the constant changed. ResetValues clears and re-announces all
    ''' eleven.
    ''' </summary>
    Public Property DefaultButtonWidth60 As Integer
        Get
            If mnDefaultButtonWidth60 <> 0 Then Return mnDefaultButtonWidth60
            Dim nSizeFactor As Integer = SizeFactor
            ' Math.Round without a MidpointRounding argument sends halves to the even neighbour,
            ' unlike the font sizes, which round halves away from zero. 60 at a factor of 110
            ' gives 66, and at 70 it gives 42.
            mnDefaultButtonWidth60 = Math.Round(60 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth60
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth60 = value
        End Set
    End Property
    Private mnDefaultButtonWidth65 As Integer = 0
    Public Property DefaultButtonWidth65 As Integer
        Get
            If mnDefaultButtonWidth65 <> 0 Then Return mnDefaultButtonWidth65
            Dim nSizeFactor As Integer = SizeFactor
            ' The halves-to-even rule shows here. 65 at a factor of 90 is 58.5 and becomes 58,
            ' where the font-size rule would give 59. 65 at 110 is 71.5 and becomes 72.
            mnDefaultButtonWidth65 = Math.Round(65 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth65
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth65 = value
        End Set
    End Property
    Private mnDefaultButtonWidth70 As Integer = 0
    Public Property DefaultButtonWidth70 As Integer
        Get
            If mnDefaultButtonWidth70 <> 0 Then Return mnDefaultButtonWidth70
            Dim nSizeFactor As Integer = SizeFactor
            ' 70 at a factor of 70 gives 49, and at 120 it gives 84.
            mnDefaultButtonWidth70 = Math.Round(70 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth70
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth70 = value
        End Set
    End Property
    Private mnDefaultButtonWidth80 As Integer = 0
    Public Property DefaultButtonWidth80 As Integer
        Get
            If mnDefaultButtonWidth80 <> 0 Then Return mnDefaultButtonWidth80
            Dim nSizeFactor As Integer = SizeFactor
            mnDefaultButtonWidth80 = Math.Round(80 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth80
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth80 = value
        End Set
    End Property
    Private mnDefaultButtonWidth90 As Integer = 0
    Public Property DefaultButtonWidth90 As Integer
        Get
            If mnDefaultButtonWidth90 <> 0 Then Return mnDefaultButtonWidth90
            Dim nSizeFactor As Integer = SizeFactor
            ' 90 at a factor of 70 gives 63, and at 110 it gives 99.
            mnDefaultButtonWidth90 = Math.Round(90 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth90
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth90 = value
        End Set
    End Property
    Private mnDefaultButtonWidth100 As Integer = 0
    Public Property DefaultButtonWidth100 As Integer
        Get
            If mnDefaultButtonWidth100 <> 0 Then Return mnDefaultButtonWidth100
            Dim nSizeFactor As Integer = SizeFactor
            ' With a base of 100, the width equals the factor itself: a factor of 110 gives 110.
            mnDefaultButtonWidth100 = Math.Round(100 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth100
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth100 = value
        End Set
    End Property
    Private mnDefaultButtonWidth110 As Integer = 0
    Public Property DefaultButtonWidth110 As Integer
        Get
            If mnDefaultButtonWidth110 <> 0 Then Return mnDefaultButtonWidth110
            Dim nSizeFactor As Integer = SizeFactor
            ' 110 at a factor of 110 gives 121, and at 70 it gives 77.
            mnDefaultButtonWidth110 = Math.Round(110 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth110
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth110 = value
        End Set
    End Property
    Private mnDefaultButtonWidth150 As Integer = 0
    Public Property DefaultButtonWidth150 As Integer
        Get
            If mnDefaultButtonWidth150 <> 0 Then Return mnDefaultButtonWidth150
            Dim nSizeFactor As Integer = SizeFactor
            ' 150 at a factor of 70 gives 105, and at 120 it gives 180.
            mnDefaultButtonWidth150 = Math.Round(150 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth150
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth150 = value
        End Set
    End Property
    Private mnDefaultButtonWidth200 As Integer = 0
    Public Property DefaultButtonWidth200 As Integer
        Get
            If mnDefaultButtonWidth200 <> 0 Then Return mnDefaultButtonWidth200
            Dim nSizeFactor As Integer = SizeFactor
            mnDefaultButtonWidth200 = Math.Round(200 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth200
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth200 = value
        End Set
    End Property
    Private mnDefaultButtonWidth250 As Integer = 0
    Public Property DefaultButtonWidth250 As Integer
        Get
            If mnDefaultButtonWidth250 <> 0 Then Return mnDefaultButtonWidth250
            Dim nSizeFactor As Integer = SizeFactor
            ' 250 at a factor of 70 gives 175, and at 110 it gives 275.
            mnDefaultButtonWidth250 = Math.Round(250 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth250
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth250 = value
        End Set
    End Property
    Private mnDefaultButtonWidth300 As Integer = 0
    Public Property DefaultButtonWidth300 As Integer
        Get
            If mnDefaultButtonWidth300 <> 0 Then Return mnDefaultButtonWidth300
            Dim nSizeFactor As Integer = SizeFactor
            ' 300 at a factor of 110 gives 330, and at the 120 cap it gives 360.
            mnDefaultButtonWidth300 = Math.Round(300 * nSizeFactor / 100, 0)
            Return mnDefaultButtonWidth300
        End Get
        Set(value As Integer)
            mnDefaultButtonWidth300 = value
        End Set
    End Property

    ''' <summary>
    ''' Each font size below follows DefaultFontSize: the DorreRen base times SizeFactor percent,
    ''' halves rounded up, with 0 as the empty cache.
    ''' </summary>
    Private mnMediumFontSize As Integer = 0
    Public Property MediumFontSize As Integer
        Get
            If mnMediumFontSize <> 0 Then Return mnMediumFontSize
            Dim nSizeFactor As Integer = SizeFactor
            ' Reads the unscaled base from DorreRen. A value set on DefaultFontSize has no effect
            ' here.
            mnMediumFontSize = DorreRen.MediumFontSize
            mnMediumFontSize = Math.Round(mnMediumFontSize * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnMediumFontSize
        End Get
        Set(value As Integer)
            mnMediumFontSize = value
        End Set
    End Property
    Private mnBigFontSize As Integer = 0
    Public Property BigFontSize As Integer
        Get
            If mnBigFontSize <> 0 Then Return mnBigFontSize
            Dim nSizeFactor As Integer = SizeFactor
            mnBigFontSize = DorreRen.BigFontSize
            mnBigFontSize = Math.Round(mnBigFontSize * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnBigFontSize
        End Get
        Set(value As Integer)
            mnBigFontSize = value
        End Set
    End Property
    Private mnLittleFontSize As Integer = 0
    Public Property LittleFontSize As Integer
        Get
            If mnLittleFontSize <> 0 Then Return mnLittleFontSize
            Dim nSizeFactor As Integer = SizeFactor
            mnLittleFontSize = DorreRen.LittleFontSize
            mnLittleFontSize = Math.Round(mnLittleFontSize * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnLittleFontSize
        End Get
        Set(value As Integer)
            mnLittleFontSize = value
        End Set
    End Property
    Private mnTinyFontSize As Integer = 0
    Public Property TinyFontSize As Integer
        Get
            If mnTinyFontSize <> 0 Then Return mnTinyFontSize
            Dim nSizeFactor As Integer = SizeFactor
            mnTinyFontSize = DorreRen.TinyFontSize
            mnTinyFontSize = Math.Round(mnTinyFontSize * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnTinyFontSize
        End Get
        Set(value As Integer)
            mnTinyFontSize = value
        End Set
    End Property
    Private mnHeaderFontSize As Integer = 0
    Public Property HeaderFontSize As Integer
        Get
            If mnHeaderFontSize <> 0 Then Return mnHeaderFontSize
            Dim nSizeFactor As Integer = SizeFactor
            mnHeaderFontSize = DorreRen.HeaderFontSize
            mnHeaderFontSize = Math.Round(mnHeaderFontSize * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnHeaderFontSize
        End Get
        Set(value As Integer)
            mnHeaderFontSize = value
        End Set
    End Property
    Private mnSubHeaderFontSize As Integer = 0
    Public Property SubHeaderFontSize As Integer
        Get
            If mnSubHeaderFontSize <> 0 Then Return mnSubHeaderFontSize
            Dim nSizeFactor As Integer = SizeFactor
            mnSubHeaderFontSize = DorreRen.SubHeaderFontSize
            mnSubHeaderFontSize = Math.Round(mnSubHeaderFontSize * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnSubHeaderFontSize
        End Get
        Set(value As Integer)
            mnSubHeaderFontSize = value
        End Set
    End Property
    Private mnSmallHeaderFontSize As Integer = 0
    Public Property SmallHeaderFontSize As Integer
        Get
            If mnSmallHeaderFontSize <> 0 Then Return mnSmallHeaderFontSize
            Dim nSizeFactor As Integer = SizeFactor
            ' Reads DorreRen.HeaderFontSize directly, not the HeaderFontSize property, so a value
            ' set on HeaderFontSize does not change this size.
            mnSmallHeaderFontSize = DorreRen.HeaderFontSize
            ' Shrinks the header base to ten thirteenths and scales it in one expression, rounding
            ' once at the end. A HeaderFontSize of 13 at factor 100 gives 10. A size of 16 at
            ' factor 110 gives 16 * 10 / 13 * 1.1 = 13.54, stored as 14.
            mnSmallHeaderFontSize = Math.Round(mnSmallHeaderFontSize * (10 / 13) * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnSmallHeaderFontSize
        End Get
        Set(value As Integer)
            mnSmallHeaderFontSize = value
        End Set
    End Property
    Private mnSubSubHeaderFontSize As Integer = 0
    Public Property SubSubHeaderFontSize As Integer
        Get
            If mnSubSubHeaderFontSize <> 0 Then Return mnSubSubHeaderFontSize
            Dim nSizeFactor As Integer = SizeFactor
            ' Rounds twice: first nine tenths of the unscaled DorreRen sub-header size, then the
            ' scaled result. A base of 11 gives 9.9, rounded to 10, and 10 at factor 115 is 11.5,
            ' rounded to 12. Rounding 11 * 0.9 * 1.15 = 11.385 once would give 11.
            mnSubSubHeaderFontSize = Math.Round(DorreRen.SubHeaderFontSize * (9 / 10), 0, MidpointRounding.AwayFromZero)
            mnSubSubHeaderFontSize = Math.Round(mnSubSubHeaderFontSize * nSizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            Return mnSubSubHeaderFontSize
        End Get
        Set(value As Integer)
            mnSubSubHeaderFontSize = value
        End Set
    End Property

    ''' <summary>
    ''' Pass-through: the value lives in DorreRen, so a write here is seen by every AppSkin instance
    ''' and by DorreRen itself.
    ''' </summary>
    Public Property DialogBodyMargin As String
        Get
            Return DorreRen.bgDialogBodyMargin
        End Get
        Set(value As String)
            DorreRen.bgDialogBodyMargin = value
        End Set
    End Property


    ''' <summary>
    ''' Pass-through values such as this one are returned as DorreRen holds them. SizeFactor is not
    ''' applied to them.
    ''' </summary>
    Public ReadOnly Property DialogBorderWidth As Integer
        Get
            Return DorreRen.DialogBorderWidth
        End Get
    End Property
    ''' <summary>
    ''' Not cached, so each read converts the string and allocates a new Brush. TryCast guards only
    ''' the result type; a parsing error is not caught here.
    ''' </summary>
    Public ReadOnly Property DialogBorderColour As Brush
        Get
            ' Builds a new Brush from DorreRen's colour string on every read. TryCast yields
            ' Nothing if the converted result is not a Brush.
            Return TryCast(New BrushConverter().ConvertFromString(DorreRen.DialogBorderColour), Brush)
        End Get
    End Property
    ''' <summary>
    ''' Writes go straight to DorreRen. This name is not in SharedPropertyChanged's list, so a
    ''' change made elsewhere is not announced by this class.
    ''' </summary>
    Public Property DefaultFontColour As String
        Get
            Return DorreRen.DefaultFontColour
        End Get
        Set(value As String)
            DorreRen.DefaultFontColour = value
        End Set
    End Property
    ''' <summary>
    ''' This and the other brush-key properties pass the string through untouched. Nothing converts
    ''' it to a Brush here.
    ''' </summary>
    Public Property HighlightBrushKey As String
        Get
            Return DorreRen.bgHighlightBrushKey
        End Get
        Set(value As String)
            DorreRen.bgHighlightBrushKey = value
        End Set
    End Property

    Private msbgBodyFill As String = ""
    ''' <summary>
    ''' Reads and writes DorreRen.bgBodyFill directly with no cache. bgBodyFill keeps its own copy
    ''' in msbgBodyFill after its first read, so a later write here does not show there.
    ''' </summary>
    Public Property BodyFill As String
        Get
            Return DorreRen.bgBodyFill
        End Get
        Set(value As String)
            DorreRen.bgBodyFill = value
        End Set
    End Property

    ''' <summary>
    ''' These key properties hold no cache, so a read reflects DorreRen's current string, and a
    ''' write here is seen by every instance.
    ''' </summary>
    Public Property ControlDarkDarkBrushKey As String
        Get
            Return DorreRen.bgControlDarkDarkBrushKey
        End Get
        Set(value As String)
            DorreRen.bgControlDarkDarkBrushKey = value
        End Set
    End Property
    Public Property ControlBrushKey As String
        Get
            Return DorreRen.bgControlBrushKey
        End Get
        Set(value As String)
            DorreRen.bgControlBrushKey = value
        End Set
    End Property
    Public Property HighlightTextBrushKey As String
        Get
            Return DorreRen.bgHighlightTextBrushKey
        End Get
        Set(value As String)
            DorreRen.bgHighlightTextBrushKey = value
        End Set
    End Property
    Public Property ItemEvenBackgroundBrushKey As String
        Get
            Return DorreRen.bgItemEvenBackgroundBrushKey
        End Get
        Set(value As String)
            DorreRen.bgItemEvenBackgroundBrushKey = value
        End Set
    End Property
    Public Property ItemOddBackgroundBrushKey As String
        Get
            Return DorreRen.bgItemOddBackgroundBrushKey
        End Get
        Set(value As String)
            DorreRen.bgItemOddBackgroundBrushKey = value
        End Set
    End Property
    Private msFontFamily As String = ""
    Public Property FontFamily As String
        Get
            ' An empty or Nothing value counts as not loaded, so assigning "" makes the next read
            ' fall back to DorreRen.FontFamily.
            If Not String.IsNullOrEmpty(msFontFamily) Then Return msFontFamily
            ' If DorreRen returns an empty string, that empty value is stored, and the next read
            ' asks DorreRen again.
            msFontFamily = DorreRen.FontFamily
            Return msFontFamily
        End Get
        Set(value As String)
            msFontFamily = value
        End Set
    End Property

    Public Property bgBodyFill As String
        Get
            If Not String.IsNullOrEmpty(msbgBodyFill) Then Return msbgBodyFill
            msbgBodyFill = DorreRen.bgBodyFill
            Return msbgBodyFill
        End Get
        Set(value As String)
            ' A write stays in this instance only and leaves DorreRen.bgBodyFill unchanged, which
            ' is the opposite of BodyFill's setter.
            msbgBodyFill = value
        End Set
    End Property

    Private mnbgTopLeftHeight As Integer = 0
    Public Property bgTopLeftHeight As Integer
        Get
            ' Cached unscaled from DorreRen. ResetValues clears it, so the next read reloads it.
            If mnbgTopLeftHeight <> 0 Then Return mnbgTopLeftHeight
            mnbgTopLeftHeight = DorreRen.bgTopLeftHeight
            Return mnbgTopLeftHeight

        End Get
        Set(value As Integer)
            ' Setting 0 clears the cache. ResetValues does the same but raises no change for this
            ' property, so a bound element gets the reloaded value only when it next reads.
            mnbgTopLeftHeight = value
        End Set
    End Property
    Private mnbgTopLeftWidth As Integer = 0
    Public Property bgTopLeftWidth As Integer
        Get
            If mnbgTopLeftWidth <> 0 Then Return mnbgTopLeftWidth
            ' Follows the bgTopLeftHeight pattern: unscaled, with 0 meaning not loaded.
            mnbgTopLeftWidth = DorreRen.bgTopLeftWidth
            Return mnbgTopLeftWidth

        End Get
        Set(value As Integer)
            mnbgTopLeftWidth = value
        End Set
    End Property
    Private mobgTopLeftSource As ImageSource = Nothing
    Public Property bgTopLeftSource As ImageSource
        Get
            ' Nothing means not loaded. Once an image is cached, later changes to
            ' DorreRen.bgTopLeftSource are not seen by this instance.
            If mobgTopLeftSource IsNot Nothing Then Return mobgTopLeftSource
            mobgTopLeftSource = DorreRen.bgTopLeftSource
            Return mobgTopLeftSource
        End Get
        Set(value As ImageSource)
            ' Assigning Nothing clears the cache, so the next read takes DorreRen's current image.
            mobgTopLeftSource = value
        End Set
    End Property

    Private mobgFormHeaderSource As ImageSource = Nothing
    Public Property bgFormHeaderSource As ImageSource
        Get
            ' Cached like bgTopLeftSource. Only assigning Nothing through the setter forces a
            ' reload.
            If mobgFormHeaderSource IsNot Nothing Then Return mobgFormHeaderSource
            mobgFormHeaderSource = DorreRen.bgFormHeaderSource
            Return mobgFormHeaderSource
        End Get
        Set(value As ImageSource)
            mobgFormHeaderSource = value
        End Set
    End Property
    Private mnbgFormHeaderCaptionHeight As Integer = 0
    Public Property bgFormHeaderCaptionHeight As Integer
        Get
            If mnbgFormHeaderCaptionHeight <> 0 Then Return mnbgFormHeaderCaptionHeight
            ' The caption height is taken from DorreRen unscaled, unlike the font sizes.
            mnbgFormHeaderCaptionHeight = DorreRen.bgFormHeaderCaptionHeight
            Return mnbgFormHeaderCaptionHeight

        End Get
        Set(value As Integer)
            mnbgFormHeaderCaptionHeight = value
        End Set
    End Property

    Public ReadOnly Property bgFormHeaderCaptionMargin As String
        Get
            ' Read-only and uncached, unlike the cached sub-header margin below.
            Return DorreRen.bgFormHeaderCaptionMargin
        End Get
    End Property
    Private mnbgFormSubHeaderCaptionHeight As Integer = 0
    Public Property bgFormSubHeaderCaptionHeight As Integer
        Get
            If mnbgFormSubHeaderCaptionHeight <> 0 Then Return mnbgFormSubHeaderCaptionHeight
            mnbgFormSubHeaderCaptionHeight = DorreRen.bgFormSubHeaderCaptionHeight
            Return mnbgFormSubHeaderCaptionHeight
        End Get
        Set(value As Integer)
            mnbgFormSubHeaderCaptionHeight = value
        End Set
    End Property
    Private msbgFormSubHeaderCaptionMargin As String = ""
    Public Property bgFormSubHeaderCaptionMargin As String
        Get
            ' An empty margin from DorreRen is never kept as a hit, so each read goes back to
            ' DorreRen until it yields a non-empty string.
            If Not String.IsNullOrEmpty(msbgFormSubHeaderCaptionMargin) Then Return msbgFormSubHeaderCaptionMargin
            msbgFormSubHeaderCaptionMargin = DorreRen.bgFormSubHeaderCaptionMargin
            Return msbgFormSubHeaderCaptionMargin
        End Get
        Set(value As String)
            msbgFormSubHeaderCaptionMargin = value
        End Set
    End Property

    Private mobgMinButtonImage As ImageSource = Nothing
    Public Property bgMinButtonImage As ImageSource
        Get
            ' The four window-button images share one rule. Each is cached on the first
            ' non-Nothing read and is not refreshed by ResetValues or by DorreRen notices.
            If mobgMinButtonImage IsNot Nothing Then Return mobgMinButtonImage
            mobgMinButtonImage = DorreRen.bgMinButtonImage
            Return mobgMinButtonImage
        End Get
        Set(value As ImageSource)
            mobgMinButtonImage = value
        End Set
    End Property
    Private mobgMaxButtonImage As ImageSource = Nothing
    Public Property bgMaxButtonImage As ImageSource
        Get
            If mobgMaxButtonImage IsNot Nothing Then Return mobgMaxButtonImage
            mobgMaxButtonImage = DorreRen.bgMaxButtonImage
            Return mobgMaxButtonImage
        End Get
        Set(value As ImageSource)
            mobgMaxButtonImage = value
        End Set
    End Property
    Private mobgRstButtonImage As ImageSource = Nothing
    Public Property bgRstButtonImage As ImageSource
        Get
            If mobgRstButtonImage IsNot Nothing Then Return mobgRstButtonImage
            mobgRstButtonImage = DorreRen.bgRstButtonImage
            Return mobgRstButtonImage
        End Get
        Set(value As ImageSource)
            mobgRstButtonImage = value
        End Set
    End Property
    Private mobgClsButtonImage As ImageSource = Nothing
    Public Property bgClsButtonImage As ImageSource
        Get
            If mobgClsButtonImage IsNot Nothing Then Return mobgClsButtonImage
            mobgClsButtonImage = DorreRen.bgClsButtonImage
            Return mobgClsButtonImage
        End Get
        Set(value As ImageSource)
            mobgClsButtonImage = value
        End Set
    End Property

    Private msDoNotShowAgain As String = ""
    Public Property DoNotShowAgain As String
        Get
            ' Cached text. SharedPropertyChanged has no case for this name, so a change in
            ' DorreRen after the first read is not seen here.
            If Not String.IsNullOrEmpty(msDoNotShowAgain) Then Return msDoNotShowAgain
            msDoNotShowAgain = DorreRen.DoNotShowAgain
            Return msDoNotShowAgain
        End Get
        Set(value As String)
            msDoNotShowAgain = value
        End Set
    End Property

    Private msDoNotShowAgainAndRemember As String = ""
    Public Property DoNotShowAgainAndRemember As String
        Get
            ' Same cache rule as DoNotShowAgain. An empty or Nothing value means not loaded.
            If Not String.IsNullOrEmpty(msDoNotShowAgainAndRemember) Then Return msDoNotShowAgainAndRemember
            msDoNotShowAgainAndRemember = DorreRen.DoNotShowAgainAndRemember
            Return msDoNotShowAgainAndRemember
        End Get
        Set(value As String)
            msDoNotShowAgainAndRemember = value
        End Set
    End Property

    ''' <summary>
    ''' The factor is a percentage kept in DorreRen and shared by all instances. A stored 0 is
    ''' replaced by 100 on read, and that 100 is written back to DorreRen.
    ''' </summary>
    Public Property SizeFactor As Integer
        Get
            ' Only 0 is replaced. A negative or out-of-range value stored directly in DorreRen is
            ' returned unchanged, because the 70 to 120 limits live only in the setter.
            If DorreRen.SizeFactor <> 0 Then Return DorreRen.SizeFactor
            DorreRen.SizeFactor = 100
            Return DorreRen.SizeFactor
        End Get
        Set(value As Integer)
            ' Values under 70 fall back to 100 rather than to 70, while values over 120 are
            ' capped: 65 becomes 100 and 130 becomes 120. Setting here does not clear cached
            ' sizes; that happens when DorreRen reports a "SizeFactor" change.
            If value < 70 Then value = 100
            If value > 120 Then value = 120
            ' The value lives in DorreRen, so every AppSkin instance uses the new factor on its
            ' next uncached read.
            DorreRen.SizeFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Clears every cached size so the next read recomputes from the current SizeFactor and
    ''' DorreRen values, then notifies bindings. String and image caches are kept.
    ''' </summary>
    Public Sub ResetValues()
        ' Caches are cleared before any event is raised. A binding that rereads in response
        ' therefore gets a freshly computed value rather than the old cache.
        mnDefaultFontSize = 0
        mnBigFontSize = 0
        mnHeaderFontSize = 0
        mnSubHeaderFontSize = 0
        mnSubSubHeaderFontSize = 0
        mnMediumFontSize = 0
        mnSmallHeaderFontSize = 0
        mnTinyFontSize = 0
        mnLittleFontSize = 0
        ' Text box heights are cleared along with the fonts they derive from. Clearing only one
        ' side would leave heights built from an old font size.
        mnDefaultTextBoxHeight = 0
        mnDefaultTextBoxBigHeight = 0
        mnDefaultTextBoxDoubleHeight = 0
        mnDefaultTextBoxShortHeight = 0
        mnDefaultButtonWidth60 = 0
        mnDefaultButtonWidth65 = 0
        mnDefaultButtonWidth70 = 0
        mnDefaultButtonWidth80 = 0
        mnDefaultButtonWidth90 = 0
        mnDefaultButtonWidth100 = 0
        mnDefaultButtonWidth110 = 0
        mnDefaultButtonWidth150 = 0
        mnDefaultButtonWidth200 = 0
        mnDefaultButtonWidth250 = 0
        mnDefaultButtonWidth300 = 0
        ' These four unscaled caches are cleared so they reload from DorreRen, but no change is
        ' raised for them below.
        mnbgTopLeftHeight = 0
        mnbgTopLeftWidth = 0
        mnbgFormHeaderCaptionHeight = 0
        mnbgFormSubHeaderCaptionHeight = 0
        ' Twenty-four names are raised, one per scaled size. Their order does not matter, because
        ' each getter computes its own dependencies on demand.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("BigFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("SmallHeaderFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("HeaderFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("SubHeaderFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("SubSubHeaderFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("MediumFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("LittleFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("TinyFontSize"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultTextBoxHeight"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultTextBoxBigHeight"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultTextBoxDoubleHeight"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultTextBoxShortHeight"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth100"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth110"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth150"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth200"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth250"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth300"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth60"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth65"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth70"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth80"))
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DefaultButtonWidth90"))
    End Sub

    ''' <summary>
    ''' Sizes a window from a design width and height. It scales them by the skin's factor, caps
    ''' them at the working area of the screen holding the window's top-left corner, then sets only
    ''' the dimensions not sized to content. With SizeToContent on both axes, it does nothing.
    ''' </summary>
    Public Shared Sub SetSizeFromAppSkin(oWin As Windows.Window, nWidth As Integer, nHeight As Integer)
        If oWin.SizeToContent = SizeToContent.WidthAndHeight Then Return

        Dim oAppSkin As AppSkin = Nothing
        ' The skin is found under the resource key MyAppSkin in the application resources. Without
        ' an application, resources or that key, the sizes are used unscaled.
        If Application.Current IsNot Nothing AndAlso Application.Current.Resources IsNot Nothing AndAlso Application.Current.Resources.Contains("MyAppSkin") Then
            Try
                ' TryCast gives Nothing if the resource is another type. The empty Catch also
                ' swallows any error from the lookup, leaving oAppSkin as Nothing and the sizes
                ' unscaled.
                oAppSkin = TryCast(Application.Current.Resources.Item("MyAppSkin"), AppSkin)
            Catch
            End Try
        End If
        If oAppSkin IsNot Nothing Then
            ' Halves round away from zero: 455 at a factor of 110 is 500.5, giving 501, and 800 at
            ' 110 gives 880.
            nWidth = Math.Round(nWidth * oAppSkin.SizeFactor / 100, 0, MidpointRounding.AwayFromZero)
            nHeight = Math.Round(nHeight * oAppSkin.SizeFactor / 100, 0, MidpointRounding.AwayFromZero)
        End If
        'Ensure windows width/height is less than that of the screen
        For Each oScr As System.Windows.Forms.Screen In System.Windows.Forms.Screen.AllScreens
            ' A screen matches when the window's Left and Top lie in its working area, widened by
            ' 5 on the left and top and narrowed by 5 on the right and bottom. For an area 0 to
            ' 1920 wide, Left may run from -5 up to but not including 1915. And is not
            ' short-circuit, so all four tests run. If Left or Top is NaN, every test is false and
            ' no cap is applied.
            If oWin.Left >= oScr.WorkingArea.Left - 5 And oWin.Left < oScr.WorkingArea.Left + oScr.WorkingArea.Width - 5 And
                    oWin.Top >= oScr.WorkingArea.Top - 5 And oWin.Top < oScr.WorkingArea.Top + oScr.WorkingArea.Height - 5 Then
                ' Width and height are capped separately at the working area's full size, not at
                ' the room left beside the window's position.
                If nWidth > oScr.WorkingArea.Width Then
                    nWidth = oScr.WorkingArea.Width
                End If
                If nHeight > oScr.WorkingArea.Height Then
                    nHeight = oScr.WorkingArea.Height
                End If
                ' Only the first matching screen is used. A window lying on no screen keeps its
                ' scaled size with no cap.
                Exit For
            End If
        Next
        ' SizeToContent.Width leaves Width to the content, so only the height is set.
        ' SizeToContent.Height does the reverse, and Manual sets both.
        If oWin.SizeToContent <> SizeToContent.Width Then
            oWin.Width = nWidth
        End If
        If oWin.SizeToContent <> SizeToContent.Height Then
            oWin.Height = nHeight
        End If
    End Sub

    Public ReadOnly Property DevExpressTheme As String
        Get
            Return DorreRen.DevExpressTheme
        End Get
    End Property


    ''' <summary>
    ''' The read-only pass-throughs from here on return DorreRen's current value on every read, with
    ''' no cache. Bindings learn of changes only through names listed in SharedPropertyChanged.
    ''' </summary>
    Public ReadOnly Property UserPrompt1 As String
        Get
            Return DorreRen.UserPrompt1
        End Get
    End Property
    Public ReadOnly Property UserPrompt2 As String
        Get
            Return DorreRen.UserPrompt2
        End Get
    End Property
    Public ReadOnly Property UserPrompt3 As String
        Get
            Return DorreRen.UserPrompt3
        End Get
    End Property
    Public ReadOnly Property YourRefPrompt As String
        Get
            Return DorreRen.YourRefPrompt
        End Get
    End Property
    ''' <summary>
    ''' DorreRen's member is named mBottomMenuItemHeight, and SharedPropertyChanged maps that name
    ''' to this property.
    ''' </summary>
    Public ReadOnly Property BottomMenuItemHeight As Integer
        Get
            Return DorreRen.mBottomMenuItemHeight
        End Get
    End Property
    Public ReadOnly Property mnuOnImage As ImageSource
        Get
            Return DorreRen.mnuOnImage
        End Get
    End Property
    Public ReadOnly Property mnuOffImage As ImageSource
        Get
            Return DorreRen.mnuOffImage
        End Get
    End Property
    Public ReadOnly Property mnuResetImage As ImageSource
        Get
            Return DorreRen.mnuResetImage
        End Get
    End Property
    Public ReadOnly Property mnuPrivilegesImage As ImageSource
        Get
            Return DorreRen.mnuPrivilegesImage
        End Get
    End Property
    Public ReadOnly Property mnuSupervisorImage As ImageSource
        Get
            Return DorreRen.mnuSupervisorImage
        End Get
    End Property
    ''' <summary>
    ''' Like DialogBorderColour, each read converts DorreRen's string into a new Brush, and TryCast
    ''' yields Nothing for a non-Brush result.
    ''' </summary>
    Public ReadOnly Property GridSplitterColour As Brush
        Get
            Return TryCast(New BrushConverter().ConvertFromString(DorreRen.GridSplitterColour), Brush)
        End Get
    End Property
    Public ReadOnly Property GridSplitterDisabledSize As Integer
        Get
            Return DorreRen.GridSplitterDisabledSize
        End Get
    End Property
    Public ReadOnly Property GridSplitterEnabledSize As Integer
        Get
            Return DorreRen.GridSplitterEnabledSize
        End Get
    End Property
    Public ReadOnly Property EvlavelLogo85 As ImageSource
        Get
            Return DorreRen.EvlavelLogo85
        End Get
    End Property
    ''' <summary>
    ''' The ribbon values below are returned exactly as DorreRen holds them: margins, thicknesses
    ''' and brushes as strings, and heights and depths unscaled by SizeFactor.
    ''' </summary>
    Public ReadOnly Property bgRibbonBarVisible As Visibility
        Get
            Return DorreRen.bgRibbonBarVisible
        End Get
    End Property

    Public ReadOnly Property bgRibbonBackground As ImageSource
        Get
            Return DorreRen.bgRibbonBackground
        End Get
    End Property
    Public ReadOnly Property bgRibbonBarShadowDepth As Integer
        Get
            Return DorreRen.bgRibbonBarShadowDepth
        End Get
    End Property
    Public ReadOnly Property bgRibbonBarOffset As Integer
        Get
            Return DorreRen.bgRibbonBarOffset
        End Get
    End Property
    Public ReadOnly Property bgRibbonBarMargin As String
        Get
            Return DorreRen.bgRibbonBarMargin
        End Get
    End Property
    Public ReadOnly Property bgRibbonBarHeight As Integer
        Get
            Return DorreRen.bgRibbonBarHeight
        End Get
    End Property
    Public ReadOnly Property bgRibbonBarCornerRadius As Integer
        Get
            Return DorreRen.bgRibbonBarCornerRadius
        End Get
    End Property
    Public ReadOnly Property bgRibbonBarBorderBrush As String
        Get
            Return DorreRen.bgRibbonBarBorderBrush
        End Get
    End Property
    Public ReadOnly Property bgRibbonBarBrush As String
        Get
            Return DorreRen.bgRibbonBarBrush
        End Get
    End Property
    Public ReadOnly Property bgRibbonBar2007 As Visibility
        Get
            Return DorreRen.bgRibbonBar2007
        End Get
    End Property
    Public ReadOnly Property bgRibbonBar2010 As Visibility
        Get
            Return DorreRen.bgRibbonBar2010
        End Get
    End Property
    Public ReadOnly Property bgRibbonBar2013 As Visibility
        Get
            Return DorreRen.bgRibbonBar2013
        End Get
    End Property
    Public ReadOnly Property bgRibbonItemBorderThickness As String
        Get
            Return DorreRen.bgRibbonItemBorderThickness
        End Get
    End Property
    Public ReadOnly Property bgRibbonItemBorderBrush As String
        Get
            Return DorreRen.bgRibbonItemBorderBrush
        End Get
    End Property
    Public ReadOnly Property bgRibbonItemBorderMargin As String
        Get
            Return DorreRen.bgRibbonItemBorderMargin
        End Get
    End Property
    Public ReadOnly Property bgRibbonRightmostItemBorderMargin As String
        Get
            Return DorreRen.bgRibbonRightmostItemBorderMargin
        End Get
    End Property
    Public ReadOnly Property bgRibbonItemNameBar As String
        Get
            Return DorreRen.bgRibbonItemNameBar
        End Get
    End Property
    Public ReadOnly Property bgRibbonItemNameText As String
        Get
            Return DorreRen.bgRibbonItemNameText
        End Get
    End Property
    Public ReadOnly Property bgRibbonItemMargin As String
        Get
            Return DorreRen.bgRibbonItemMargin
        End Get
    End Property
    Public ReadOnly Property bgRibbonRightmostItemMargin As String
        Get
            Return DorreRen.bgRibbonRightmostItemMargin
        End Get
    End Property
    ''' <summary>
    ''' Reads the same DorreRen value as bgFormHeaderMargin below, under a different property name.
    ''' </summary>
    Public ReadOnly Property FormHeaderMargin As String
        Get
            Return DorreRen.bgFormHeaderMargin
        End Get
    End Property
    Public ReadOnly Property bgBottomRightHeight As Integer
        Get
            Return DorreRen.bgBottomRightHeight
        End Get
    End Property
    Public ReadOnly Property bgBottomRightWidth As Integer
        Get
            Return DorreRen.bgBottomRightWidth
        End Get
    End Property
    Public ReadOnly Property bgBottomRightSource As ImageSource
        Get
            Return DorreRen.bgBottomRightSource
        End Get
    End Property
    Public ReadOnly Property bgBottomLeftWidth As Integer
        Get
            Return DorreRen.bgBottomLeftWidth
        End Get
    End Property
    Public ReadOnly Property bgBottomLeftSource As ImageSource
        Get
            Return DorreRen.bgBottomLeftSource
        End Get
    End Property
    Public ReadOnly Property bgFormBottomMargin As String
        Get
            Return DorreRen.bgFormBottomMargin
        End Get
    End Property
    Public ReadOnly Property bgFormHeaderMargin As String
        Get
            Return DorreRen.bgFormHeaderMargin
        End Get
    End Property
    Public ReadOnly Property bgBottomFooterSource As ImageSource
        Get
            Return DorreRen.bgBottomFooterSource
        End Get
    End Property

    Public ReadOnly Property SpellCheckOption As Boolean
        Get
            Return DorreRen.SpellCheckOption
        End Get
    End Property
    Public ReadOnly Property bgMyOverViewLeftImage As ImageSource
        Get
            Return DorreRen.bgMyOverViewLeftImage
        End Get
    End Property
    Public ReadOnly Property ReinstatePrompt As String
        Get
            Return DorreRen.ReinstatePrompt
        End Get
    End Property

    ''' <summary>
    ''' DorreRen's member is SharedMNURestore, and SharedPropertyChanged raises MNURestore when that
    ''' member changes.
    ''' </summary>
    Public ReadOnly Property MNURestore As ImageSource
        Get
            Return DorreRen.SharedMNURestore
        End Get
    End Property

    ''' <summary>
    ''' Turns DorreRen's Boolean into a Visibility. True gives Visible, and False gives Collapsed,
    ''' so the element takes no layout space.
    ''' </summary>
    Public ReadOnly Property IsNotLogonView As Visibility
        Get
            If DorreRen.bIsNotLogonView = True Then Return Visibility.Visible
            Return Visibility.Collapsed
        End Get
    End Property
    Public ReadOnly Property SideMenuWidth As Integer
        Get
            Return DorreRen.SideMenuWidth
        End Get
    End Property
    Public ReadOnly Property splMenu_Visible As Visibility
        Get
            Return DorreRen.splMenu_Visible
        End Get
    End Property
    Public ReadOnly Property LeftBarWidth As Integer
        Get
            Return DorreRen.LeftBarWidth
        End Get
    End Property
    Public ReadOnly Property RightBarWidth As Integer
        Get
            Return DorreRen.RightBarWidth
        End Get
    End Property
    Public ReadOnly Property bgLogoutLeftImage As ImageSource
        Get
            Return DorreRen.bgLogoutLeftImage
        End Get
    End Property
    Public ReadOnly Property splContentHeader_Visible As Visibility
        Get
            Return DorreRen.splContentHeader_Visible
        End Get
    End Property

    Public ReadOnly Property splOfcContentLeftBar_Visible As System.Windows.Visibility
        Get
            Return DorreRen.splOfcContentLeftBar_Visible
        End Get
    End Property
    Public ReadOnly Property splOfcContentRightBar_Visible As System.Windows.Visibility
        Get
            Return DorreRen.splOfcContentRightBar_Visible
        End Get
    End Property
    ''' <summary>
    ''' Returns a Visibility, not a Boolean, taken straight from DorreRen.
    ''' </summary>
    Public ReadOnly Property IsAccountsSuite As Visibility
        Get
            Return DorreRen.IsAccountsSuite
        End Get
    End Property

    ''' <summary>
    ''' Each instance listens to DorreRen's notifications. The handler is never removed in this
    ''' class, so every instance keeps receiving them for as long as DorreRen raises them.
    ''' </summary>
    Public Sub New()
        ' DorreRen's event hands over only the changed member's name, which SharedPropertyChanged
        ' then maps to a property name of this class.
        AddHandler DorreRen.PropertyChanged, AddressOf SharedPropertyChanged
    End Sub

    Private Sub SizeFactorChanged(oSource As Object, nSizeFactor As Integer)
        ' A notice started by this same instance is ignored, so its own value is not written back.
        ' Any other source goes through the setter and its 70 to 120 limits.
        If oSource Is Me Then Return
        SizeFactor = nSizeFactor
    End Sub

    ''' <summary>
    ''' Relays DorreRen change names to this instance's bindings. Anything not listed is dropped, so
    ''' a new pass-through property needs its DorreRen name added here.
    ''' </summary>
    Private Sub SharedPropertyChanged(sName As String)
        Select Case sName
            ' DorreRen's name differs from the property here, so the event is raised under the
            ' property's name.
            Case "bIsNotLogonView"
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsNotLogonView"))
                Return
            Case "SharedMNURestore"
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("MNURestore"))
                Return
            Case "bgDialogBodyMargin"
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DialogBodyMargin"))
                Return
            Case "mBottomMenuItemHeight"
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("BottomMenuItemHeight"))
                Return
            ' No SizeFactor event is raised here. ResetValues clears the scaled caches and raises
            ' the 24 size names, which is what bound sizes depend on.
            Case "SizeFactor"
                ResetValues()
                Return
            ' Each listed name is also a property name of this class, so no mapping is needed.
            Case "DialogBorderColour", "DialogBorderWidth", "DevExpressTheme",
                 "UserPrompt1", "UserPrompt2", "UserPrompt3", "YourRefPrompt",
                 "mnuOnImage", "mnuOffImage", "mnuResetImage", "mnuPrivilegesImage", "mnuSupervisorImage",
                 "GridSplitterColour", "GridSplitterDisabledSize", "GridSplitterEnabledSize", "EvlavelLogo85",
                 "bgRibbonBarVisible", "bgRibbonBackground", "bgRibbonBarShadowDepth", "bgRibbonBarOffset",
                 "bgRibbonBarMargin", "bgRibbonBarHeight", "bgRibbonBarCornerRadius", "bgRibbonBarBorderBrush",
                 "bgRibbonBarBrush", "bgRibbonBar2007", "bgRibbonBar2010", "bgRibbonBar2013",
                 "bgRibbonItemBorderThickness", "bgRibbonItemBorderBrush", "bgRibbonItemBorderMargin",
                 "bgRibbonRightmostItemBorderMargin", "bgRibbonItemNameBar", "bgRibbonItemNameText",
                 "bgRibbonItemMargin", "bgRibbonRightmostItemMargin", "bgBottomRightHeight", "bgBottomRightWidth",
                 "bgBottomRightSource", "bgBottomLeftWidth", "bgBottomLeftSource", "bgFormBottomMargin",
                 "bgFormHeaderMargin", "bgBottomFooterSource", "SpellCheckOption", "bgMyOverViewLeftImage",
                 "ReinstatePrompt", "SideMenuWidth", "splMenu_Visible", "LeftBarWidth", "RightBarWidth",
                 "bgLogoutLeftImage", "splContentHeader_Visible", "splOfcContentLeftBar_Visible",
                 "splOfcContentRightBar_Visible", "IsAccountsSuite"
                ' Passed on under the same name below
            Case Else
                ' Adding a cached member such as FontFamily to the list would not refresh it,
                ' because its getter would still return the cached value.
                Return
        End Select
        ' Only the long Case list reaches this line; the mapped cases and SizeFactor return before
        ' it.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(sName))
    End Sub
    ''' <summary>
    ''' Raised only by ResetValues and SharedPropertyChanged. No setter in this class raises it, so
    ''' a value written through a setter is not announced to bindings by this class.
    ''' </summary>
    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged
End Class
