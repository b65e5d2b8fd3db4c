Imports System.Globalization
Imports System.Windows
''' <summary>
''' All members are Shared, so one look and one current view hold for the whole process. The first
''' touch of any member runs the Shared initialisers, and through bgSuccess that reads the design
''' registry key and applies a full style and view.
''' </summary>
Public Class DorreRen

    ''' <summary>
    ''' Only the SizeFactor property reads or writes this field. SetStyle, SetView and the view
    ''' methods never assign it, so it holds the Integer default of 0 until a caller sets
    ''' SizeFactor. A style or view switch then leaves the caller's value in place.
    ''' </summary>
    Private Shared mnSizeFactor As Integer
    ''' <summary>
    ''' DialogBorderWidth and DialogBorderColour are set only here. SetStyle never assigns them, so
    ''' every style shares them until a caller changes them.
    ''' </summary>
    Private Shared mnDialogBorderWidth As Integer = 4
    ''' <summary>
    ''' Colours in this class are kept as text in the #AARRGGBB form, not as brush objects. The
    ''' setters store that text without any parsing or format check.
    ''' </summary>
    Private Shared msDialogBorderColour As String = "#FF003D8B"

    ''' <summary>
    ''' Backs CurrentSkin. SetView compares its style argument with this value before calling
    ''' SetStyle. A match is what makes SetView keep the current font family and sizes instead of
    ''' taking the style's built-in ones.
    ''' </summary>
    Private Shared msCurrentSkin As String
    ''' <summary>
    ''' Backs CurrentView. Every Is* property and bIsNotLogonView derives its result from this one
    ''' string, so it alone decides which view-dependent values report Visible. It starts as
    ''' Nothing, which those properties treat the same as an empty view.
    ''' </summary>
    Private Shared msCurrentView As String

    ''' <summary>
    ''' The image fields start as Nothing and stay so until SetStyle fills them. The overview image
    ''' and the two logout images get the same resource names in all three branches of SetStyle.
    ''' Only the culture name passed with them can make them differ from one call to the next.
    ''' </summary>
    Private Shared mobgLogoutLeftImage As System.Windows.Media.ImageSource
    Private Shared mobgLogoutRightImage As System.Windows.Media.ImageSource
    Private Shared mobgMyOverViewLeftImage As System.Windows.Media.ImageSource

    Private Shared momnuOnImage As System.Windows.Media.ImageSource
    Private Shared momnuOffImage As System.Windows.Media.ImageSource
    Private Shared momnuResetImage As System.Windows.Media.ImageSource
    Private Shared momnuSupervisorImage As System.Windows.Media.ImageSource
    Private Shared momnuPrivilegesImage As System.Windows.Media.ImageSource

    ''' <summary>
    ''' Reloaded on every SetStyle call from one fixed resource name, whatever the style.
    ''' </summary>
    Private Shared moEvlavelLogo85 As System.Windows.Media.ImageSource

    ''' <summary>
    ''' Every branch of SetStyle sets the font family and all seven sizes. The sizes are the same in
    ''' all branches (13, 12, 14, 10, 8, 26 and 18). Only the family differs: the Case Else branch
    ''' uses a different font from the 2013 and 2010 branches.
    ''' </summary>
    Private Shared msFontFamily As String
    Private Shared miDefaultFontSize As Integer
    ''' <summary>
    ''' When the style is unchanged, SetView saves and restores the default, big, little, tiny,
    ''' header and sub-header sizes, but not this one. Every SetView call therefore resets
    ''' MediumFontSize to 12. For example, a caller sets it to 15 and then calls SetView with the
    ''' current style: the other sizes come back as they were, and this one reads 12.
    ''' </summary>
    Private Shared miMediumFontSize As Integer
    Private Shared miBigFontSize As Integer
    Private Shared miLittleFontSize As Integer
    Private Shared miTinyFontSize As Integer
    Private Shared miHeaderFontSize As Integer
    Private Shared miSubHeaderFontSize As Integer
    ''' <summary>
    ''' Set only by this initialiser. SetStyle assigns no font colour, so all three styles share
    ''' this value until a caller assigns DefaultFontColour.
    ''' </summary>
    Private Shared msDefaultFontColour As String = "#FF444444"

    ''' <summary>
    ''' Every style assigns 1024 and 700, so any SetView call puts a caller's width and height back
    ''' to those values.
    ''' </summary>
    Private Shared miMainWindowWidth As Integer
    Private Shared miMainWindowHeight As Integer
    ''' <summary>
    ''' Every style assigns 0.3. The literal is a Double and is narrowed to Single when it reaches
    ''' the setter's parameter.
    ''' </summary>
    Private Shared mdDisabledOpacity As Single
    ''' <summary>
    ''' All styles give the splitter the same colour, with 1 for the disabled size and 3 for the
    ''' enabled size.
    ''' </summary>
    Private Shared msGridSplitterColour As String
    Private Shared miGridSplitterEnabledSize As Integer
    Private Shared miGridSplitterDisabledSize As Integer

    ''' <summary>
    ''' Height and width of the top-left header image. The width feeds the text of the header,
    ''' caption and sub-caption margins. The height feeds the top of the dialog body margin and, in
    ''' the Logon view, the top of bgBodyMargin.
    ''' </summary>
    Private Shared mibgTopLeftHeight As Integer
    Private Shared mibgTopLeftWidth As Integer
    Private Shared mobgTopLeftSource As System.Windows.Media.ImageSource
    ''' <summary>
    ''' Margin fields hold four comma-separated numbers in left, top, right, bottom order, which is
    ''' the order a WPF Thickness string uses. SetStyle builds them once from the sizes it has just
    ''' assigned. They are not rebuilt when those sizes change later, so a caller who changes a
    ''' width must also rebuild any margin made from it.
    ''' </summary>
    Private Shared msbgFormHeaderMargin As String

    Private Shared mobgFormHeaderSource As System.Windows.Media.ImageSource
    ''' <summary>
    ''' This footer height is the bottom value of bgBodyMargin, bgDialogBodyMargin and the Logon
    ''' body margin. So all three margins end in 21 for Office 2013 and the Case Else style, and in
    ''' 22 for Office 2010. Changing the height alone does not change those margins.
    ''' </summary>
    Private Shared mibgBottomRightHeight As Integer

    ''' <summary>
    ''' The two bottom widths become the left and right values of bgFormBottomMargin. Office 2013
    ''' and Case Else use 88 on the left and 64 on the right. Office 2010 uses 64 on the left and
    ''' 234 on the right.
    ''' </summary>
    Private Shared mibgBottomRightWidth As Integer
    Private Shared mobgBottomRightSource As System.Windows.Media.ImageSource
    Private Shared mibgBottomLeftWidth As Integer
    Private Shared mobgBottomLeftSource As System.Windows.Media.ImageSource
    Private Shared msbgFormBottomMargin As String

    Private Shared mobgBottomFooterSource As System.Windows.Media.ImageSource

    Private Shared msbgFormHeaderCaptionMargin As String
    Private Shared mibgFormHeaderCaptionHeight As Integer

    Private Shared msbgFormSubHeaderCaptionMargin As String
    Private Shared mibgFormSubHeaderCaptionHeight As Integer

    ''' <summary>
    ''' Office 2013 loads its own Office2013_ button images. The Office 2010 and Case Else branches
    ''' both load the Office2007_ ones, so those two styles share their window buttons.
    ''' </summary>
    Private Shared mobgMinButtonImage As System.Windows.Media.ImageSource
    Private Shared mobgMaxButtonImage As System.Windows.Media.ImageSource
    Private Shared mobgRstButtonImage As System.Windows.Media.ImageSource
    Private Shared mobgClsButtonImage As System.Windows.Media.ImageSource

    ''' <summary>
    ''' Every style sets this to Visible, and only SetLogonView sets it to Collapsed. SetView runs
    ''' SetStyle on every call, so moving from Logon to any other view shows the ribbon bar again.
    ''' </summary>
    Private Shared mvbgRibbonBarVisible As System.Windows.Visibility
    Private Shared mobgRibbonBackground As System.Windows.Media.ImageSource
    ''' <summary>
    ''' Shadow depth is 0 for Office 2013 and 3 for the other two styles. The offset is 5 for Office
    ''' 2013 and 2010 and 2 for Case Else.
    ''' </summary>
    Private Shared mibgRibbonBarShadowDepth As Integer
    Private Shared mibgRibbonBarOffset As Integer
    Private Shared msbgRibbonBarMargin As String
    Private Shared mibgRibbonBarHeight As Integer
    ''' <summary>
    ''' Corner radius is 4 only in the Case Else style. Office 2013 and 2010 use 0.
    ''' </summary>
    Private Shared mibgRibbonBarCornerRadius As Integer
    Private Shared msbgRibbonBarBorderBrush As String
    Private Shared msbgRibbonBarBrush As String
    ''' <summary>
    ''' SetLogonView sets all three to Hidden, so in the Logon view none of the variants is Visible.
    ''' The next SetStyle call shows the one for its style again.
    ''' </summary>
    Private Shared mvbgRibbonBar2007 As System.Windows.Visibility
    Private Shared mvbgRibbonBar2010 As System.Windows.Visibility
    Private Shared mvbgRibbonBar2013 As System.Windows.Visibility
    ''' <summary>
    ''' Ribbon item values are text. Read as a Thickness, the "0, 0, 1, 0" used by Office 2013 and
    ''' 2010 has only a right-hand value, while Case Else uses "1, 1, 1, 1" on all four sides.
    ''' </summary>
    Private Shared msbgRibbonItemBorderThickness As String
    Private Shared msbgRibbonItemBorderBrush As String
    Private Shared msbgRibbonItemBorderMargin As String
    Private Shared msbgRibbonRightmostItemBorderMargin As String
    Private Shared msbgRibbonItemNameBar As String
    Private Shared msbgRibbonItemNameText As String
    Private Shared msbgRibbonItemMargin As String
    Private Shared msbgRibbonRightmostItemMargin As String

    ''' <summary>
    ''' Both body margins are rebuilt on every SetStyle call. SetLogonView then overwrites
    ''' bgBodyMargin, but no view method changes bgDialogBodyMargin. Dialogs therefore keep the
    ''' style's margin in every view, for example "0, 27, 0, 21" under Office 2013 even while the
    ''' main body uses the Logon margin.
    ''' </summary>
    Private Shared msbgBodyMargin As String
    Private Shared msbgDialogBodyMargin As String
    ''' <summary>
    ''' The body fill differs only in the Case Else style. Office 2013 and 2010 give it the same
    ''' text as bgControlBrushKey.
    ''' </summary>
    Private Shared msbgBodyFill As String
    ''' <summary>
    ''' SetStyle never assigns this width, so it stays 40 for all three styles unless a caller sets
    ''' it.
    ''' </summary>
    Private Shared mibgRibbonItemBigButtonImageWidth As Integer = 40
    ''' <summary>
    ''' These brush fields hold colour text in the #AARRGGBB form. SetStyle assigns each of them the
    ''' same value in all three styles, so a style switch does not change them between styles; it
    ''' only puts back any value a caller has changed.
    ''' </summary>
    Private Shared msbgControlBrushKey As String
    Private Shared msbgControlDarkDarkBrushKey As String
    ''' <summary>
    ''' The highlight brush is set only by this initialiser. SetStyle assigns the other brush keys
    ''' but not this one, so all styles share it.
    ''' </summary>
    Private Shared msbgHighlightBrushKey As String = "#FFD9E9FF"
    Private Shared msbgHighlightTextBrushKey As String
    Private Shared msbgContainerBackgroundBrushKey As String

    ''' <summary>
    ''' The even and odd item backgrounds are assigned the same pair of values in every style.
    ''' </summary>
    Private Shared msbgItemEvenBackgroundBrushKey As String
    Private Shared msbgItemOddBackgroundBrushKey As String

    ''' <summary>
    ''' Mouse-over, selected and mouse-over-selected each have a G1 and a G2 colour. Every style
    ''' assigns identical values to all six, and also to the two offsets and the start and end
    ''' points below.
    ''' </summary>
    Private Shared msbgItemMouseOverG1 As String
    Private Shared msbgItemMouseOverG2 As String
    Private Shared msbgItemSelectedG1 As String
    Private Shared msbgItemSelectedG2 As String
    Private Shared msbgItemMOSelectedG1 As String
    Private Shared msbgItemMOSelectedG2 As String
    ''' <summary>
    ''' Stored as Single, so the 0.986 that SetStyle assigns is held only to Single precision.
    ''' </summary>
    Private Shared mdbgItemGradientOffset1 As Single
    Private Shared mdbgItemGradientOffset2 As Single
    ''' <summary>
    ''' Points are kept as "x,y" text with no space, unlike the spaced margin strings. Every style
    ''' uses "1,0" for the start and "0.5,1" for the end.
    ''' </summary>
    Private Shared msbgItemGradientStart As String
    Private Shared msbgItemGradientEnd As String

    ''' <summary>
    ''' SetStyle assigns 30 before its Select, so every style shares this height and a style switch
    ''' resets any change a caller has made.
    ''' </summary>
    Private Shared mimBottomMenuItemHeight As Integer

    ''' <summary>
    ''' SetStyle and SetView never touch the prompts, the supervisor visibility or the spell-check
    ''' option below, so a style or view switch keeps whatever was last assigned.
    ''' </summary>
    Private Shared msUserPrompt1 As String = "User 1"
    Private Shared msUserPrompt2 As String = "User 2"
    Private Shared msUserPrompt3 As String = "User 3"
    Private Shared msYourRefPrompt As String = "Your Ref"
    ''' <summary>
    ''' This lookup runs during Shared initialisation, before bgSuccess calls SetIDEView. The
    ''' resource code is therefore used before any style is applied.
    ''' </summary>
    Private Shared msReinstatePrompt As String = GetResourceString("ReinstatePrompt")
    ''' <summary>
    ''' Every branch of SetStyle assigns a theme name. The first SetStyle call runs during Shared
    ''' initialisation through bgSuccess, so "None" has been replaced once initialisation has
    ''' finished normally.
    ''' </summary>
    Private Shared msDevExpressTheme As String = "None"
    ''' <summary>
    ''' A Visibility value, not a Boolean. It starts Collapsed, and within this class only the
    ''' IsSupervisor setter changes it.
    ''' </summary>
    Private Shared mvIsSupervisor As System.Windows.Visibility = Visibility.Collapsed
    Private Shared mbSpellCheckOption As Boolean = True


    ''' <summary>
    ''' Listeners get only the property name, with no sender and no event args. Every property here
    ''' is Shared, so the name alone identifies the value.
    ''' </summary>
    Public Delegate Sub PropertyChangedEventHandler(sPropertyName As String)
    ''' <summary>
    ''' This event is Shared, so the class keeps every handler alive until it is removed. Setters
    ''' raise it on every assignment, even when the value is unchanged.
    ''' </summary>
    Public Shared Event PropertyChanged As PropertyChangedEventHandler

    Public Shared Property SizeFactor As Integer
        Get
            Return mnSizeFactor
        End Get
        Set(value As Integer)
            mnSizeFactor = value
            ' RaiseEvent does nothing when no handler is attached. Adding a handler touches this
            ' Shared class, and that runs every Shared initialiser first. The events raised while
            ' bgSuccess applies the first look therefore reach no handler, and a listener must
            ' read the current values itself after subscribing.
            RaiseEvent PropertyChanged("SizeFactor")
        End Set
    End Property

    Public Shared Property DialogBorderWidth As Integer
        Get
            Return mnDialogBorderWidth
        End Get
        Set(value As Integer)
            ' No range check is made; zero or a negative width is stored and announced like any
            ' other value.
            mnDialogBorderWidth = value
            RaiseEvent PropertyChanged("DialogBorderWidth")
        End Set
    End Property

    Public Shared Property DialogBorderColour As String
        Get
            Return msDialogBorderColour
        End Get
        Set(value As String)
            ' The colour text is stored as given, with no check that it is a valid colour.
            msDialogBorderColour = value
            RaiseEvent PropertyChanged("DialogBorderColour")
        End Set
    End Property

    Public Shared Property CurrentSkin As String
        Get
            Return msCurrentSkin
        End Get
        Set(value As String)
            ' Unlike CurrentView, this raises only its own name. No property in this class derives
            ' a value from the skin.
            msCurrentSkin = value
            RaiseEvent PropertyChanged("CurrentSkin")
        End Set
    End Property

    Public Shared Property CurrentView As String
        Get
            Return msCurrentView
        End Get
        Set(value As String)
            ' The field is stored before any event is raised, so a handler that reads an Is*
            ' property in response already sees the new view.
            msCurrentView = value
            ' Each property derived from CurrentView is announced here too. If a new derived
            ' property is not added to this list, bound screens keep its stale value when the view
            ' changes.
            RaiseEvent PropertyChanged("CurrentView")
            RaiseEvent PropertyChanged("IsBlankView")
            RaiseEvent PropertyChanged("IsAdminView")
            RaiseEvent PropertyChanged("IsNotLogonView")
            RaiseEvent PropertyChanged("IsLogonView")
            RaiseEvent PropertyChanged("IsTasksSuite")
            RaiseEvent PropertyChanged("IsTasksMainView")
            RaiseEvent PropertyChanged("IsSearchOpenSuite")
            RaiseEvent PropertyChanged("IsClientCaseSuite")
            RaiseEvent PropertyChanged("IsAccountsSuite")
            RaiseEvent PropertyChanged("IsTimeCostingSuite")
            RaiseEvent PropertyChanged("IsStrongRoomSuite")
            ' bIsNotLogonView is the only Boolean in this list; the other derived names are
            ' Visibility properties.
            RaiseEvent PropertyChanged("bIsNotLogonView")
        End Set
    End Property

    Public Shared Property bgLogoutLeftImage As System.Windows.Media.ImageSource
        Get
            Return mobgLogoutLeftImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgLogoutLeftImage = value
            ' Image setters store whatever ImageSource they receive, Nothing included, without any
            ' check.
            RaiseEvent PropertyChanged("bgLogoutLeftImage")
        End Set
    End Property

    Public Shared Property bgLogoutRightImage As System.Windows.Media.ImageSource
        Get
            Return mobgLogoutRightImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgLogoutRightImage = value
            RaiseEvent PropertyChanged("bgLogoutRightImage")
        End Set
    End Property

    Public Shared Property bgMyOverViewLeftImage As System.Windows.Media.ImageSource
        Get
            Return mobgMyOverViewLeftImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgMyOverViewLeftImage = value
            RaiseEvent PropertyChanged("bgMyOverViewLeftImage")
        End Set
    End Property

    Public Shared Property mnuOnImage As System.Windows.Media.ImageSource
        Get
            Return momnuOnImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            momnuOnImage = value
            RaiseEvent PropertyChanged("mnuOnImage")
        End Set
    End Property

    Public Shared Property mnuOffImage As System.Windows.Media.ImageSource
        Get
            Return momnuOffImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            momnuOffImage = value
            RaiseEvent PropertyChanged("mnuOffImage")
        End Set
    End Property

    Public Shared Property mnuResetImage As System.Windows.Media.ImageSource
        Get
            Return momnuResetImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            momnuResetImage = value
            RaiseEvent PropertyChanged("mnuResetImage")
        End Set
    End Property

    Public Shared Property mnuSupervisorImage As System.Windows.Media.ImageSource
        Get
            Return momnuSupervisorImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            momnuSupervisorImage = value
            RaiseEvent PropertyChanged("mnuSupervisorImage")
        End Set
    End Property

    Public Shared Property mnuPrivilegesImage As System.Windows.Media.ImageSource
        Get
            Return momnuPrivilegesImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            momnuPrivilegesImage = value
            RaiseEvent PropertyChanged("mnuPrivilegesImage")
        End Set
    End Property

    Public Shared Property EvlavelLogo85 As System.Windows.Media.ImageSource
        Get
            Return moEvlavelLogo85
        End Get
        Set(value As System.Windows.Media.ImageSource)
            moEvlavelLogo85 = value
            RaiseEvent PropertyChanged("EvlavelLogo85")
        End Set
    End Property

    ''' <summary>
    ''' When the requested style equals CurrentSkin, SetView reads this getter before SetStyle runs
    ''' and writes the saved family back through this setter afterwards.
    ''' </summary>
    Public Shared Property FontFamily As String
        Get
            Return msFontFamily
        End Get
        Set(value As String)
            msFontFamily = value
            RaiseEvent PropertyChanged("FontFamily")
        End Set
    End Property

    Public Shared Property DefaultFontSize As Integer
        Get
            Return miDefaultFontSize
        End Get
        Set(value As Integer)
            miDefaultFontSize = value
            RaiseEvent PropertyChanged("DefaultFontSize")
        End Set
    End Property

    Public Shared Property MediumFontSize As Integer
        Get
            Return miMediumFontSize
        End Get
        Set(value As Integer)
            miMediumFontSize = value
            RaiseEvent PropertyChanged("MediumFontSize")
        End Set
    End Property

    Public Shared Property BigFontSize As Integer
        Get
            Return miBigFontSize
        End Get
        Set(value As Integer)
            miBigFontSize = value
            RaiseEvent PropertyChanged("BigFontSize")
        End Set
    End Property

    Public Shared Property LittleFontSize As Integer
        Get
            Return miLittleFontSize
        End Get
        Set(value As Integer)
            miLittleFontSize = value
            RaiseEvent PropertyChanged("LittleFontSize")
        End Set
    End Property

    Public Shared Property TinyFontSize As Integer
        Get
            Return miTinyFontSize
        End Get
        Set(value As Integer)
            miTinyFontSize = value
            RaiseEvent PropertyChanged("TinyFontSize")
        End Set
    End Property

    Public Shared Property HeaderFontSize As Integer
        Get
            Return miHeaderFontSize
        End Get
        Set(value As Integer)
            miHeaderFontSize = value
            RaiseEvent PropertyChanged("HeaderFontSize")
        End Set
    End Property

    Public Shared Property SubHeaderFontSize As Integer
        Get
            Return miSubHeaderFontSize
        End Get
        Set(value As Integer)
            miSubHeaderFontSize = value
            RaiseEvent PropertyChanged("SubHeaderFontSize")
        End Set
    End Property

    Public Shared Property DefaultFontColour As String
        Get
            Return msDefaultFontColour
        End Get
        Set(value As String)
            msDefaultFontColour = value
            RaiseEvent PropertyChanged("DefaultFontColour")
        End Set
    End Property

    Public Shared Property MainWindowWidth As Integer
        Get
            Return miMainWindowWidth
        End Get
        Set(value As Integer)
            miMainWindowWidth = value
            RaiseEvent PropertyChanged("MainWindowWidth")
        End Set
    End Property

    Public Shared Property MainWindowHeight As Integer
        Get
            Return miMainWindowHeight
        End Get
        Set(value As Integer)
            miMainWindowHeight = value
            RaiseEvent PropertyChanged("MainWindowHeight")
        End Set
    End Property

    ''' <summary>
    ''' No range check is made, so a value outside 0 to 1 is stored and announced as given.
    ''' </summary>
    Public Shared Property DisabledOpacity As Single
        Get
            Return mdDisabledOpacity
        End Get
        Set(value As Single)
            mdDisabledOpacity = value
            RaiseEvent PropertyChanged("DisabledOpacity")
        End Set
    End Property

    Public Shared Property GridSplitterColour As String
        Get
            Return msGridSplitterColour
        End Get
        Set(value As String)
            msGridSplitterColour = value
            RaiseEvent PropertyChanged("GridSplitterColour")
        End Set
    End Property

    Public Shared Property GridSplitterEnabledSize As Integer
        Get
            Return miGridSplitterEnabledSize
        End Get
        Set(value As Integer)
            miGridSplitterEnabledSize = value
            RaiseEvent PropertyChanged("GridSplitterEnabledSize")
        End Set
    End Property

    Public Shared Property GridSplitterDisabledSize As Integer
        Get
            Return miGridSplitterDisabledSize
        End Get
        Set(value As Integer)
            miGridSplitterDisabledSize = value
            RaiseEvent PropertyChanged("GridSplitterDisabledSize")
        End Set
    End Property

    ''' <summary>
    ''' SetStyle and SetLogonView read this back through the getter when they build the dialog and
    ''' Logon body margins. It must therefore be assigned before those lines run.
    ''' </summary>
    Public Shared Property bgTopLeftHeight As Integer
        Get
            Return mibgTopLeftHeight
        End Get
        Set(value As Integer)
            mibgTopLeftHeight = value
            RaiseEvent PropertyChanged("bgTopLeftHeight")
        End Set
    End Property

    ''' <summary>
    ''' SetStyle reads this width three times while building the header, caption and sub-caption
    ''' margins. Setting it afterwards changes none of those strings. For example, setting it to 150
    ''' after Office 2013 is applied leaves bgFormHeaderMargin at "127, 0, 0, 0" until the next
    ''' SetStyle call.
    ''' </summary>
    Public Shared Property bgTopLeftWidth As Integer
        Get
            Return mibgTopLeftWidth
        End Get
        Set(value As Integer)
            mibgTopLeftWidth = value
            RaiseEvent PropertyChanged("bgTopLeftWidth")
        End Set
    End Property

    Public Shared Property bgTopLeftSource As System.Windows.Media.ImageSource
        Get
            Return mobgTopLeftSource
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgTopLeftSource = value
            RaiseEvent PropertyChanged("bgTopLeftSource")
        End Set
    End Property

    Public Shared Property bgFormHeaderMargin As String
        Get
            Return msbgFormHeaderMargin
        End Get
        Set(value As String)
            msbgFormHeaderMargin = value
            RaiseEvent PropertyChanged("bgFormHeaderMargin")
        End Set
    End Property

    Public Shared Property bgFormHeaderSource As System.Windows.Media.ImageSource
        Get
            Return mobgFormHeaderSource
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgFormHeaderSource = value
            RaiseEvent PropertyChanged("bgFormHeaderSource")
        End Set
    End Property

    ''' <summary>
    ''' Changing this after SetStyle leaves bgBodyMargin and bgDialogBodyMargin ending in the old
    ''' number until SetStyle or SetLogonView builds them again.
    ''' </summary>
    Public Shared Property bgBottomRightHeight As Integer
        Get
            Return mibgBottomRightHeight
        End Get
        Set(value As Integer)
            mibgBottomRightHeight = value
            RaiseEvent PropertyChanged("bgBottomRightHeight")
        End Set
    End Property

    Public Shared Property bgBottomRightWidth As Integer
        Get
            Return mibgBottomRightWidth
        End Get
        Set(value As Integer)
            mibgBottomRightWidth = value
            RaiseEvent PropertyChanged("bgBottomRightWidth")
        End Set
    End Property

    Public Shared Property bgBottomRightSource As System.Windows.Media.ImageSource
        Get
            Return mobgBottomRightSource
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgBottomRightSource = value
            RaiseEvent PropertyChanged("bgBottomRightSource")
        End Set
    End Property

    Public Shared Property bgBottomLeftWidth As Integer
        Get
            Return mibgBottomLeftWidth
        End Get
        Set(value As Integer)
            mibgBottomLeftWidth = value
            RaiseEvent PropertyChanged("bgBottomLeftWidth")
        End Set
    End Property

    Public Shared Property bgBottomLeftSource As System.Windows.Media.ImageSource
        Get
            Return mobgBottomLeftSource
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgBottomLeftSource = value
            RaiseEvent PropertyChanged("bgBottomLeftSource")
        End Set
    End Property

    Public Shared Property bgFormBottomMargin As String
        Get
            Return msbgFormBottomMargin
        End Get
        Set(value As String)
            msbgFormBottomMargin = value
            RaiseEvent PropertyChanged("bgFormBottomMargin")
        End Set
    End Property

    Public Shared Property bgBottomFooterSource As System.Windows.Media.ImageSource
        Get
            Return mobgBottomFooterSource
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgBottomFooterSource = value
            RaiseEvent PropertyChanged("bgBottomFooterSource")
        End Set
    End Property

    Public Shared Property bgFormHeaderCaptionMargin As String
        Get
            Return msbgFormHeaderCaptionMargin
        End Get
        Set(value As String)
            msbgFormHeaderCaptionMargin = value
            RaiseEvent PropertyChanged("bgFormHeaderCaptionMargin")
        End Set
    End Property

    ''' <summary>
    ''' When SetStyle built bgFormSubHeaderCaptionMargin, it used this height plus one. A later
    ''' change here does not move the sub-caption: 28 gave a top of 29, and the margin stays at 29.
    ''' </summary>
    Public Shared Property bgFormHeaderCaptionHeight As Integer
        Get
            Return mibgFormHeaderCaptionHeight
        End Get
        Set(value As Integer)
            mibgFormHeaderCaptionHeight = value
            RaiseEvent PropertyChanged("bgFormHeaderCaptionHeight")
        End Set
    End Property

    Public Shared Property bgFormSubHeaderCaptionMargin As String
        Get
            Return msbgFormSubHeaderCaptionMargin
        End Get
        Set(value As String)
            msbgFormSubHeaderCaptionMargin = value
            RaiseEvent PropertyChanged("bgFormSubHeaderCaptionMargin")
        End Set
    End Property

    Public Shared Property bgFormSubHeaderCaptionHeight As Integer
        Get
            Return mibgFormSubHeaderCaptionHeight
        End Get
        Set(value As Integer)
            mibgFormSubHeaderCaptionHeight = value
            RaiseEvent PropertyChanged("bgFormSubHeaderCaptionHeight")
        End Set
    End Property

    Public Shared Property bgMinButtonImage As System.Windows.Media.ImageSource
        Get
            Return mobgMinButtonImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgMinButtonImage = value
            RaiseEvent PropertyChanged("bgMinButtonImage")
        End Set
    End Property

    Public Shared Property bgMaxButtonImage As System.Windows.Media.ImageSource
        Get
            Return mobgMaxButtonImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgMaxButtonImage = value
            RaiseEvent PropertyChanged("bgMaxButtonImage")
        End Set
    End Property

    Public Shared Property bgRstButtonImage As System.Windows.Media.ImageSource
        Get
            Return mobgRstButtonImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgRstButtonImage = value
            RaiseEvent PropertyChanged("bgRstButtonImage")
        End Set
    End Property

    Public Shared Property bgClsButtonImage As System.Windows.Media.ImageSource
        Get
            Return mobgClsButtonImage
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgClsButtonImage = value
            RaiseEvent PropertyChanged("bgClsButtonImage")
        End Set
    End Property

    Public Shared Property bgRibbonBarVisible As System.Windows.Visibility
        Get
            Return mvbgRibbonBarVisible
        End Get
        Set(value As System.Windows.Visibility)
            mvbgRibbonBarVisible = value
            RaiseEvent PropertyChanged("bgRibbonBarVisible")
        End Set
    End Property

    Public Shared Property bgRibbonBackground As System.Windows.Media.ImageSource
        Get
            Return mobgRibbonBackground
        End Get
        Set(value As System.Windows.Media.ImageSource)
            mobgRibbonBackground = value
            RaiseEvent PropertyChanged("bgRibbonBackground")
        End Set
    End Property

    Public Shared Property bgRibbonBarShadowDepth As Integer
        Get
            Return mibgRibbonBarShadowDepth
        End Get
        Set(value As Integer)
            mibgRibbonBarShadowDepth = value
            RaiseEvent PropertyChanged("bgRibbonBarShadowDepth")
        End Set
    End Property

    Public Shared Property bgRibbonBarOffset As Integer
        Get
            Return mibgRibbonBarOffset
        End Get
        Set(value As Integer)
            mibgRibbonBarOffset = value
            RaiseEvent PropertyChanged("bgRibbonBarOffset")
        End Set
    End Property

    Public Shared Property bgRibbonBarMargin As String
        Get
            Return msbgRibbonBarMargin
        End Get
        Set(value As String)
            msbgRibbonBarMargin = value
            RaiseEvent PropertyChanged("bgRibbonBarMargin")
        End Set
    End Property

    Public Shared Property bgRibbonBarHeight As Integer
        Get
            Return mibgRibbonBarHeight
        End Get
        Set(value As Integer)
            mibgRibbonBarHeight = value
            RaiseEvent PropertyChanged("bgRibbonBarHeight")
        End Set
    End Property

    Public Shared Property bgRibbonBarCornerRadius As Integer
        Get
            Return mibgRibbonBarCornerRadius
        End Get
        Set(value As Integer)
            mibgRibbonBarCornerRadius = value
            RaiseEvent PropertyChanged("bgRibbonBarCornerRadius")
        End Set
    End Property

    Public Shared Property bgRibbonBarBorderBrush As String
        Get
            Return msbgRibbonBarBorderBrush
        End Get
        Set(value As String)
            msbgRibbonBarBorderBrush = value
            RaiseEvent PropertyChanged("bgRibbonBarBorderBrush")
        End Set
    End Property

    Public Shared Property bgRibbonBarBrush As String
        Get
            Return msbgRibbonBarBrush
        End Get
        Set(value As String)
            msbgRibbonBarBrush = value
            RaiseEvent PropertyChanged("bgRibbonBarBrush")
        End Set
    End Property

    Public Shared Property bgRibbonBar2007 As System.Windows.Visibility
        Get
            Return mvbgRibbonBar2007
        End Get
        Set(value As System.Windows.Visibility)
            mvbgRibbonBar2007 = value
            RaiseEvent PropertyChanged("bgRibbonBar2007")
        End Set
    End Property

    Public Shared Property bgRibbonBar2010 As System.Windows.Visibility
        Get
            Return mvbgRibbonBar2010
        End Get
        Set(value As System.Windows.Visibility)
            mvbgRibbonBar2010 = value
            RaiseEvent PropertyChanged("bgRibbonBar2010")
        End Set
    End Property

    Public Shared Property bgRibbonBar2013 As System.Windows.Visibility
        Get
            Return mvbgRibbonBar2013
        End Get
        Set(value As System.Windows.Visibility)
            mvbgRibbonBar2013 = value
            RaiseEvent PropertyChanged("bgRibbonBar2013")
        End Set
    End Property

    Public Shared Property bgRibbonItemBorderThickness As String
        Get
            Return msbgRibbonItemBorderThickness
        End Get
        Set(value As String)
            msbgRibbonItemBorderThickness = value
            RaiseEvent PropertyChanged("bgRibbonItemBorderThickness")
        End Set
    End Property

    Public Shared Property bgRibbonItemBorderBrush As String
        Get
            Return msbgRibbonItemBorderBrush
        End Get
        Set(value As String)
            msbgRibbonItemBorderBrush = value
            RaiseEvent PropertyChanged("bgRibbonItemBorderBrush")
        End Set
    End Property

    Public Shared Property bgRibbonItemBorderMargin As String
        Get
            Return msbgRibbonItemBorderMargin
        End Get
        Set(value As String)
            msbgRibbonItemBorderMargin = value
            RaiseEvent PropertyChanged("bgRibbonItemBorderMargin")
        End Set
    End Property

    Public Shared Property bgRibbonRightmostItemBorderMargin As String
        Get
            Return msbgRibbonRightmostItemBorderMargin
        End Get
        Set(value As String)
            msbgRibbonRightmostItemBorderMargin = value
            RaiseEvent PropertyChanged("bgRibbonRightmostItemBorderMargin")
        End Set
    End Property

    Public Shared Property bgRibbonItemNameBar As String
        Get
            Return msbgRibbonItemNameBar
        End Get
        Set(value As String)
            msbgRibbonItemNameBar = value
            RaiseEvent PropertyChanged("bgRibbonItemNameBar")
        End Set
    End Property

    Public Shared Property bgRibbonItemNameText As String
        Get
            Return msbgRibbonItemNameText
        End Get
        Set(value As String)
            msbgRibbonItemNameText = value
            RaiseEvent PropertyChanged("bgRibbonItemNameText")
        End Set
    End Property

    Public Shared Property bgRibbonItemMargin As String
        Get
            Return msbgRibbonItemMargin
        End Get
        Set(value As String)
            msbgRibbonItemMargin = value
            RaiseEvent PropertyChanged("bgRibbonItemMargin")
        End Set
    End Property

    Public Shared Property bgRibbonRightmostItemMargin As String
        Get
            Return msbgRibbonRightmostItemMargin
        End Get
        Set(value As String)
            msbgRibbonRightmostItemMargin = value
            RaiseEvent PropertyChanged("bgRibbonRightmostItemMargin")
        End Set
    End Property

    Public Shared Property bgBodyMargin As String
        Get
            Return msbgBodyMargin
        End Get
        Set(value As String)
            msbgBodyMargin = value
            RaiseEvent PropertyChanged("bgBodyMargin")
        End Set
    End Property

    Public Shared Property bgDialogBodyMargin As String
        Get
            Return msbgDialogBodyMargin
        End Get
        Set(value As String)
            msbgDialogBodyMargin = value
            RaiseEvent PropertyChanged("bgDialogBodyMargin")
        End Set
    End Property

    Public Shared Property bgBodyFill As String
        Get
            Return msbgBodyFill
        End Get
        Set(value As String)
            msbgBodyFill = value
            RaiseEvent PropertyChanged("bgBodyFill")
        End Set
    End Property

    Public Shared Property bgRibbonItemBigButtonImageWidth As Integer
        Get
            Return mibgRibbonItemBigButtonImageWidth
        End Get
        Set(value As Integer)
            mibgRibbonItemBigButtonImageWidth = value
            RaiseEvent PropertyChanged("bgRibbonItemBigButtonImageWidth")
        End Set
    End Property

    Public Shared Property bgControlBrushKey As String
        Get
            Return msbgControlBrushKey
        End Get
        Set(value As String)
            msbgControlBrushKey = value
            RaiseEvent PropertyChanged("bgControlBrushKey")
        End Set
    End Property

    Public Shared Property bgControlDarkDarkBrushKey As String
        Get
            Return msbgControlDarkDarkBrushKey
        End Get
        Set(value As String)
            msbgControlDarkDarkBrushKey = value
            RaiseEvent PropertyChanged("bgControlDarkDarkBrushKey")
        End Set
    End Property

    Public Shared Property bgHighlightBrushKey As String
        Get
            Return msbgHighlightBrushKey
        End Get
        Set(value As String)
            msbgHighlightBrushKey = value
            RaiseEvent PropertyChanged("bgHighlightBrushKey")
        End Set
    End Property

    Public Shared Property bgHighlightTextBrushKey As String
        Get
            Return msbgHighlightTextBrushKey
        End Get
        Set(value As String)
            msbgHighlightTextBrushKey = value
            RaiseEvent PropertyChanged("bgHighlightTextBrushKey")
        End Set
    End Property

    Public Shared Property bgContainerBackgroundBrushKey As String
        Get
            Return msbgContainerBackgroundBrushKey
        End Get
        Set(value As String)
            msbgContainerBackgroundBrushKey = value
            RaiseEvent PropertyChanged("bgContainerBackgroundBrushKey")
        End Set
    End Property

    Public Shared Property bgItemEvenBackgroundBrushKey As String
        Get
            Return msbgItemEvenBackgroundBrushKey
        End Get
        Set(value As String)
            msbgItemEvenBackgroundBrushKey = value
            RaiseEvent PropertyChanged("bgItemEvenBackgroundBrushKey")
        End Set
    End Property

    Public Shared Property bgItemOddBackgroundBrushKey As String
        Get
            Return msbgItemOddBackgroundBrushKey
        End Get
        Set(value As String)
            msbgItemOddBackgroundBrushKey = value
            RaiseEvent PropertyChanged("bgItemOddBackgroundBrushKey")
        End Set
    End Property

    Public Shared Property bgItemMouseOverG1 As String
        Get
            Return msbgItemMouseOverG1
        End Get
        Set(value As String)
            msbgItemMouseOverG1 = value
            RaiseEvent PropertyChanged("bgItemMouseOverG1")
        End Set
    End Property

    Public Shared Property bgItemMouseOverG2 As String
        Get
            Return msbgItemMouseOverG2
        End Get
        Set(value As String)
            msbgItemMouseOverG2 = value
            RaiseEvent PropertyChanged("bgItemMouseOverG2")
        End Set
    End Property

    Public Shared Property bgItemSelectedG1 As String
        Get
            Return msbgItemSelectedG1
        End Get
        Set(value As String)
            msbgItemSelectedG1 = value
            RaiseEvent PropertyChanged("bgItemSelectedG1")
        End Set
    End Property

    Public Shared Property bgItemSelectedG2 As String
        Get
            Return msbgItemSelectedG2
        End Get
        Set(value As String)
            msbgItemSelectedG2 = value
            RaiseEvent PropertyChanged("bgItemSelectedG2")
        End Set
    End Property

    Public Shared Property bgItemMOSelectedG1 As String
        Get
            Return msbgItemMOSelectedG1
        End Get
        Set(value As String)
            msbgItemMOSelectedG1 = value
            RaiseEvent PropertyChanged("bgItemMOSelectedG1")
        End Set
    End Property

    Public Shared Property bgItemMOSelectedG2 As String
        Get
            Return msbgItemMOSelectedG2
        End Get
        Set(value As String)
            msbgItemMOSelectedG2 = value
            RaiseEvent PropertyChanged("bgItemMOSelectedG2")
        End Set
    End Property

    Public Shared Property bgItemGradientOffset1 As Single
        Get
            Return mdbgItemGradientOffset1
        End Get
        Set(value As Single)
            mdbgItemGradientOffset1 = value
            RaiseEvent PropertyChanged("bgItemGradientOffset1")
        End Set
    End Property

    Public Shared Property bgItemGradientOffset2 As Single
        Get
            Return mdbgItemGradientOffset2
        End Get
        Set(value As Single)
            mdbgItemGradientOffset2 = value
            RaiseEvent PropertyChanged("bgItemGradientOffset2")
        End Set
    End Property

    Public Shared Property bgItemGradientStart As String
        Get
            Return msbgItemGradientStart
        End Get
        Set(value As String)
            msbgItemGradientStart = value
            RaiseEvent PropertyChanged("bgItemGradientStart")
        End Set
    End Property

    Public Shared Property bgItemGradientEnd As String
        Get
            Return msbgItemGradientEnd
        End Get
        Set(value As String)
            msbgItemGradientEnd = value
            RaiseEvent PropertyChanged("bgItemGradientEnd")
        End Set
    End Property

    Public Shared Property mBottomMenuItemHeight As Integer
        Get
            Return mimBottomMenuItemHeight
        End Get
        Set(value As Integer)
            mimBottomMenuItemHeight = value
            RaiseEvent PropertyChanged("mBottomMenuItemHeight")
        End Set
    End Property

    Public Shared Property UserPrompt1 As String
        Get
            Return msUserPrompt1
        End Get
        Set(value As String)
            msUserPrompt1 = value
            RaiseEvent PropertyChanged("UserPrompt1")
        End Set
    End Property

    Public Shared Property UserPrompt2 As String
        Get
            Return msUserPrompt2
        End Get
        Set(value As String)
            msUserPrompt2 = value
            RaiseEvent PropertyChanged("UserPrompt2")
        End Set
    End Property

    Public Shared Property UserPrompt3 As String
        Get
            Return msUserPrompt3
        End Get
        Set(value As String)
            msUserPrompt3 = value
            RaiseEvent PropertyChanged("UserPrompt3")
        End Set
    End Property

    Public Shared Property YourRefPrompt As String
        Get
            Return msYourRefPrompt
        End Get
        Set(value As String)
            msYourRefPrompt = value
            RaiseEvent PropertyChanged("YourRefPrompt")
        End Set
    End Property

    ''' <summary>
    ''' Holds the text looked up once during Shared initialisation. DoNotShowAgain calls
    ''' GetResourceString on every read, but this value is not looked up again unless a caller
    ''' assigns it.
    ''' </summary>
    Public Shared Property ReinstatePrompt As String
        Get
            Return msReinstatePrompt
        End Get
        Set(value As String)
            msReinstatePrompt = value
            RaiseEvent PropertyChanged("ReinstatePrompt")
        End Set
    End Property

    Public Shared Property DevExpressTheme As String
        Get
            Return msDevExpressTheme
        End Get
        Set(value As String)
            msDevExpressTheme = value
            RaiseEvent PropertyChanged("DevExpressTheme")
        End Set
    End Property

    Public Shared Property IsSupervisor As System.Windows.Visibility
        Get
            Return mvIsSupervisor
        End Get
        Set(value As System.Windows.Visibility)
            mvIsSupervisor = value
            RaiseEvent PropertyChanged("IsSupervisor")
        End Set
    End Property

    Public Shared Property SpellCheckOption As Boolean
        Get
            Return mbSpellCheckOption
        End Get
        Set(value As Boolean)
            mbSpellCheckOption = value
            RaiseEvent PropertyChanged("SpellCheckOption")
        End Set
    End Property

    ''' <summary>
    ''' These defaults must stay above bgSuccess. Shared initialisers run in textual order, so any
    ''' initialiser placed after it would overwrite what SetIDEView just applied. SetView also
    ''' resets the same numbers on every call.
    ''' </summary>
    Private Shared mvsplMenu_Visible As Visibility = Visibility.Visible
    ''' <summary>
    ''' 200 is the only non-zero side-menu width in this class. The full layout and Admin both use
    ''' it, and only Logon sets it to 0.
    ''' </summary>
    Private Shared miSideMenuWidth As Integer = 200

    Private Shared mvsplContentHeader_Visible As Visibility = Visibility.Visible
    ''' <summary>
    ''' 100 in the full layout and 0 for Admin and Logon. On the registry path, SetIDEView then
    ''' replaces it with the TopBarHeight value, whatever the view.
    ''' </summary>
    Private Shared miTopBarHeight As Integer = 100

    Private Shared mvsplOfcContentLeftBar_Visible As Visibility = Visibility.Visible
    ''' <summary>
    ''' The left and right bars are both 150 wide in the full layout and 0 in Admin and Logon.
    ''' </summary>
    Private Shared miLeftBarWidth As Integer = 150

    Private Shared mvsplOfcContentRightBar_Visible As Visibility = Visibility.Visible
    Private Shared miRightBarWidth As Integer = 150

    Private Shared mvsplOfcContentBottomBar_Visible As Visibility = Visibility.Visible
    Private Shared miBottomBarHeight As Integer = 100

    ''' <summary>
    ''' Within this class only SetView, SetAdminView and SetLogonView assign the menu's visibility.
    ''' The registry overrides in SetIDEView cover the top, left, right and bottom areas, not the
    ''' menu.
    ''' </summary>
    Public Shared Property splMenu_Visible As System.Windows.Visibility
        Get
            Return mvsplMenu_Visible
        End Get
        Set(value As System.Windows.Visibility)
            mvsplMenu_Visible = value
            RaiseEvent PropertyChanged("splMenu_Visible")
        End Set
    End Property

    Public Shared Property SideMenuWidth As Integer
        Get
            Return miSideMenuWidth
        End Get
        Set(value As Integer)
            miSideMenuWidth = value
            RaiseEvent PropertyChanged("SideMenuWidth")
        End Set
    End Property

    Public Shared Property splContentHeader_Visible As System.Windows.Visibility
        Get
            Return mvsplContentHeader_Visible
        End Get
        Set(value As System.Windows.Visibility)
            mvsplContentHeader_Visible = value
            RaiseEvent PropertyChanged("splContentHeader_Visible")
        End Set
    End Property

    Public Shared Property TopBarHeight As Integer
        Get
            Return miTopBarHeight
        End Get
        Set(value As Integer)
            miTopBarHeight = value
            RaiseEvent PropertyChanged("TopBarHeight")
        End Set
    End Property

    Public Shared Property splOfcContentLeftBar_Visible As System.Windows.Visibility
        Get
            Return mvsplOfcContentLeftBar_Visible
        End Get
        Set(value As System.Windows.Visibility)
            mvsplOfcContentLeftBar_Visible = value
            RaiseEvent PropertyChanged("splOfcContentLeftBar_Visible")
        End Set
    End Property

    Public Shared Property LeftBarWidth As Integer
        Get
            Return miLeftBarWidth
        End Get
        Set(value As Integer)
            miLeftBarWidth = value
            RaiseEvent PropertyChanged("LeftBarWidth")
        End Set
    End Property

    Public Shared Property splOfcContentRightBar_Visible As System.Windows.Visibility
        Get
            Return mvsplOfcContentRightBar_Visible
        End Get
        Set(value As System.Windows.Visibility)
            mvsplOfcContentRightBar_Visible = value
            RaiseEvent PropertyChanged("splOfcContentRightBar_Visible")
        End Set
    End Property

    Public Shared Property RightBarWidth As Integer
        Get
            Return miRightBarWidth
        End Get
        Set(value As Integer)
            miRightBarWidth = value
            RaiseEvent PropertyChanged("RightBarWidth")
        End Set
    End Property

    Public Shared Property splOfcContentBottomBar_Visible As System.Windows.Visibility
        Get
            Return mvsplOfcContentBottomBar_Visible
        End Get
        Set(value As System.Windows.Visibility)
            mvsplOfcContentBottomBar_Visible = value
            RaiseEvent PropertyChanged("splOfcContentBottomBar_Visible")
        End Set
    End Property

    Public Shared Property BottomBarHeight As Integer
        Get
            Return miBottomBarHeight
        End Get
        Set(value As Integer)
            miBottomBarHeight = value
            RaiseEvent PropertyChanged("BottomBarHeight")
        End Set
    End Property

    Private Shared msMainContentMargin As String = "3, 0, 3, 0"
    ''' <summary>
    ''' This is an auto-implemented property, so assigning it raises no PropertyChanged. The same
    ''' holds for CenterBodyMargin below.
    ''' </summary>
    Public Shared Property MainContentMargin As String = "3, 0, 3, 0"

    Private Shared msCenterBodyMargin As String = "0, 0, 0, 3"
    Public Shared Property CenterBodyMargin As String = "0, 0, 0, 3"

    ''' <summary>
    ''' Starts as Nothing and is filled by whichever restore property is read first. If the lookup
    ''' gives Nothing, the field stays Nothing, and the next read of either property looks the image
    ''' up again.
    ''' </summary>
    Private Shared m_oMNURestore As System.Windows.Media.ImageSource = Nothing
    ''' <summary>
    ''' This is an instance property, but it shares the Shared field with SharedMNURestore.
    ''' Whichever property is read first loads the image, and both then return the same object.
    ''' </summary>
    Public ReadOnly Property MNURestore As System.Windows.Media.ImageSource
        Get
            'define on first use
            If m_oMNURestore Is Nothing Then
                ' The culture is taken at the first read and the name is fixed, so a later culture
                ' change does not reload the image. The event raised below names SharedMNURestore
                ' even when this instance getter did the load, so listeners need to watch only one
                ' name for both properties.
                m_oMNURestore = ResCode.GetPNGBitmapImage("restore16", CultureInfo.CurrentCulture.Name)
                ' The event fires only on the read that loads the image. Later reads find the
                ' field set and raise nothing.
                RaiseEvent PropertyChanged("SharedMNURestore")
            End If
            Return m_oMNURestore
        End Get
    End Property

    ''' <summary>
    ''' This is the Shared counterpart of MNURestore, with the same lazy load from the current
    ''' culture.
    ''' </summary>
    Public Shared ReadOnly Property SharedMNURestore As System.Windows.Media.ImageSource
        Get
            'define on first use
            If m_oMNURestore Is Nothing Then
                m_oMNURestore = ResCode.GetPNGBitmapImage("restore16", CultureInfo.CurrentCulture.Name)
                RaiseEvent PropertyChanged("SharedMNURestore")
            End If
            Return m_oMNURestore
        End Get
    End Property

    ''' <summary>
    ''' This initialiser is what applies the first look. It must remain after every field
    ''' initialiser it depends on, because they run top to bottom. It stores the Boolean from
    ''' SetIDEView as an Object.
    ''' </summary>
    Public Shared Property bgSuccess As Object = SetIDEView()

    ''' <summary>
    ''' SetStyle loads every colour, size, image and margin for the named style. Each assignment
    ''' goes through its property setter, so one call raises one PropertyChanged per property. Names
    ''' other than "Office 2013" and "Office 2010" fall to the 2007 look.
    ''' </summary>
    Private Shared Function SetStyle(ByVal sStyle As String) As Boolean
        Dim sCulture As String

        ' The culture name is read once, so all images in one call come from the same culture even
        ' if the culture changes partway through.
        sCulture = CultureInfo.CurrentCulture.Name

        'skin settings ----------------------------0-----------------------------------------
        CurrentSkin = sStyle
        ' The logo resource name is the same for every style, so only the culture can change which
        ' image is loaded.
        EvlavelLogo85 = ResCode.GetPNGBitmapImage("EvlavelNewLogo85", sCulture)

        mBottomMenuItemHeight = 30

        ' These menu images and the logo are loaded before the Select, so every style gets the
        ' same ones.
        mnuOnImage = ResCode.GetPNGBitmapImage("On32", sCulture)
        mnuOffImage = ResCode.GetPNGBitmapImage("Off32", sCulture)
        mnuResetImage = ResCode.GetPNGBitmapImage("reset32", sCulture)
        mnuSupervisorImage = ResCode.GetPNGBitmapImage("supervisor32", sCulture)
        mnuPrivilegesImage = ResCode.GetPNGBitmapImage("Lock64", sCulture)
        ' CurrentSkin has already been set to the requested name at this point. Case Else replaces
        ' it with "Office 2007", so an unknown name ends up reported as "Office 2007".
        Select Case sStyle
            ' This is also the style SetIDEView uses whenever it does not read the registry, and
            ' the registry default when DesignStyle is absent.
            Case "Office 2013"

                ' Each branch sets its own theme name, so DevExpressTheme always follows the
                ' branch taken.
                DevExpressTheme = "Office2013LightGray"
                FontFamily = "Segoe UI"

                DefaultFontSize = 13
                MediumFontSize = 12
                BigFontSize = 14
                LittleFontSize = 10
                TinyFontSize = 8
                HeaderFontSize = 26
                SubHeaderFontSize = 18
                ' Window size, opacity and splitter values repeat unchanged in all three branches.
                MainWindowWidth = 1024
                MainWindowHeight = 700
                DisabledOpacity = 0.3
                GridSplitterColour = "#FF3C4E68"
                GridSplitterDisabledSize = 1
                GridSplitterEnabledSize = 3

                bgMyOverViewLeftImage = ResCode.GetPNGBitmapImage("MyOverView", sCulture)
                bgLogoutLeftImage = ResCode.GetPNGBitmapImage("LogoutLeft128", sCulture)
                bgLogoutRightImage = ResCode.GetPNGBitmapImage("LogoutRight128", sCulture)

                ' The 2013 header strip is 27 high, while Case Else uses 54. This number becomes
                ' the top of the dialog body margin and, in the Logon view, the top of
                ' bgBodyMargin.
                bgTopLeftHeight = 27
                bgTopLeftWidth = 127
                bgTopLeftSource = ResCode.GetPNGBitmapImage("Office2013_TopLeft127x27", sCulture)
                ' This margin is built from the width above, so the width must be assigned first.
                ' A width of 127 gives "127, 0, 0, 0".
                bgFormHeaderMargin = bgTopLeftWidth.ToString & ", 0, 0, 0"

                bgFormHeaderSource = ResCode.GetPNGBitmapImage("Office2013_Header27", sCulture)

                ' Office 2013 uses the same 21-high footer with widths 64 and 88 as Case Else, but
                ' loads its own Office2013_ images.
                bgBottomRightHeight = 21
                bgBottomRightWidth = 64
                bgBottomRightSource = ResCode.GetPNGBitmapImage("Office2013_BottomRight64x21", sCulture)
                bgBottomLeftWidth = 88
                bgBottomLeftSource = ResCode.GetPNGBitmapImage("Office2013_BottomLeft88x21", sCulture)
                ' This reads both widths back through their getters, so they must be set before
                ' this line. Here that gives "88, 0, 64, 0".
                bgFormBottomMargin = bgBottomLeftWidth.ToString & ", 0, " & bgBottomRightWidth.ToString & ", 0"

                bgBottomFooterSource = ResCode.GetPNGBitmapImage("Office2013_Footer21", sCulture)

                ' The caption is inset by the top-left width on both sides, giving "127, 0, 127,
                ' 0".
                bgFormHeaderCaptionMargin = bgTopLeftWidth.ToString & ", 0, " & bgTopLeftWidth.ToString & ", 0"
                ' Every style uses 28 for the caption height and 23 for the sub-caption height.
                bgFormHeaderCaptionHeight = 28

                ' The top value is the caption height plus 1, so this line must follow the caption
                ' height assignment. With 28 it becomes "127, 29, 127, 0".
                bgFormSubHeaderCaptionMargin = bgTopLeftWidth.ToString & ", " & (bgFormHeaderCaptionHeight + 1).ToString & ", " & bgTopLeftWidth.ToString & ", 0"
                bgFormSubHeaderCaptionHeight = 23

                bgMinButtonImage = ResCode.GetPNGBitmapImage("Office2013_MinButton17x16", sCulture)
                bgMaxButtonImage = ResCode.GetPNGBitmapImage("Office2013_SizeButton17x16", sCulture)
                bgRstButtonImage = ResCode.GetPNGBitmapImage("Office2013_RestoreButton17x16", sCulture)
                bgClsButtonImage = ResCode.GetPNGBitmapImage("Office2013_XButton17x16", sCulture)

                'bgRibbonBar
                bgRibbonBarVisible = Visibility.Visible
                bgRibbonBackground = ResCode.GetPNGBitmapImage("Office2013_rbRibbonBG", sCulture)
                bgRibbonBarOffset = 5
                bgRibbonBarShadowDepth = 0
                bgRibbonBarMargin = "2, 32, 2, 0"
                bgRibbonBarHeight = 120
                bgRibbonBarCornerRadius = 0
                bgRibbonBarBorderBrush = "#FFC6C6C6"
                bgRibbonBarBrush = "#FFFAFAFA"
                ' Exactly one of the three ribbon variants is Visible per style. The other two are
                ' Hidden.
                bgRibbonBar2007 = Visibility.Hidden
                bgRibbonBar2010 = Visibility.Hidden
                bgRibbonBar2013 = Visibility.Visible

                'bgRibbonItem
                bgRibbonItemBorderThickness = "0, 0, 1, 0"
                bgRibbonItemBorderBrush = "#FFC6C6C6"
                bgRibbonItemBorderMargin = "4, 4, 0, 4"
                bgRibbonRightmostItemBorderMargin = "4, 4, 4, 4"  'doesnt appear 3rd number is low value but if change to a negative number (1 or 2) will force to go in right border more
                bgRibbonItemNameBar = "Transparent"
                bgRibbonItemNameText = "#FF000000"
                ' The item margins end in -3 here, -4 for Office 2010 and -6 for Case Else. The
                ' rightmost item ends in 2 in all three styles.
                bgRibbonItemMargin = "0, 0, 0, -3"
                bgRibbonRightmostItemMargin = "0, 0, 0, 2"


                ' The top of 152 is a literal. It equals the ribbon margin top of 32 plus the
                ' ribbon height of 120 but is not computed from them, so changing either leaves it
                ' at 152. The bottom follows bgBottomRightHeight, giving "0, 152, 0, 21".
                bgBodyMargin = "0, 152, 0, " & bgBottomRightHeight.ToString
                ' Dialogs use the header height instead of 152, giving "0, 27, 0, 21".
                bgDialogBodyMargin = "0, " & bgTopLeftHeight.ToString & ", 0, " & bgBottomRightHeight.ToString

                ' In this branch the body fill and the control brush hold the same text.
                bgBodyFill = "#FFF6F6F6"
                bgControlBrushKey = "#FFF6F6F6"
                bgControlDarkDarkBrushKey = "#FF696969"
                bgHighlightTextBrushKey = "#FF000000"
                bgContainerBackgroundBrushKey = "#FFFFFFFF"

                bgItemEvenBackgroundBrushKey = "#FFFFFFFF"
                bgItemOddBackgroundBrushKey = "#FFE0F0FF"

                bgItemMouseOverG1 = "#FFFFFB55"
                bgItemMouseOverG2 = "#FFE5EB97"
                bgItemSelectedG1 = "#FFFFD1FF"
                bgItemSelectedG2 = "#FFF8B2F8"
                bgItemMOSelectedG1 = "#FFF5A7F5"
                bgItemMOSelectedG2 = "#FFF886F8"
                bgItemGradientOffset1 = 0.986
                bgItemGradientOffset2 = 0.5
                bgItemGradientStart = "1,0"
                bgItemGradientEnd = "0.5,1"

            ' This branch assigns the same fonts, sizes, window size, header artwork, caption
            ' margins and brush values as Office 2013. It differs in the theme name, the footer
            ' images and sizes, the window button images, the ribbon background, shadow, border
            ' and bar brush, and the ribbon item colours and margins. A change meant for both
            ' styles must be made in both branches.
            Case "Office 2010"

                DevExpressTheme = "Office2010Blue"
                FontFamily = "Segoe UI"

                DefaultFontSize = 13
                MediumFontSize = 12
                BigFontSize = 14
                LittleFontSize = 10
                TinyFontSize = 8
                HeaderFontSize = 26
                SubHeaderFontSize = 18
                MainWindowWidth = 1024
                MainWindowHeight = 700
                DisabledOpacity = 0.3
                GridSplitterColour = "#FF3C4E68"
                GridSplitterDisabledSize = 1
                GridSplitterEnabledSize = 3

                bgMyOverViewLeftImage = ResCode.GetPNGBitmapImage("MyOverView", sCulture)
                bgLogoutLeftImage = ResCode.GetPNGBitmapImage("LogoutLeft128", sCulture)
                bgLogoutRightImage = ResCode.GetPNGBitmapImage("LogoutRight128", sCulture)

                bgTopLeftHeight = 27
                bgTopLeftWidth = 127
                ' This branch loads the Office2013_ top-left and header images, so Office 2010
                ' shares its header artwork and its height of 27 with Office 2013.
                bgTopLeftSource = ResCode.GetPNGBitmapImage("Office2013_TopLeft127x27", sCulture)
                bgFormHeaderMargin = bgTopLeftWidth.ToString & ", 0, 0, 0"

                bgFormHeaderSource = ResCode.GetPNGBitmapImage("Office2013_Header27", sCulture)

                ' Here the bottom-right image is wider, 234, and the bottom-left is 64, the width
                ' the other styles give the right side. The footer is 22 high.
                bgBottomRightHeight = 22
                bgBottomRightWidth = 234
                bgBottomRightSource = ResCode.GetPNGBitmapImage("Office2010_BottomRight234x22", sCulture)
                bgBottomLeftWidth = 64
                bgBottomLeftSource = ResCode.GetPNGBitmapImage("Office2010_BottomLeft64x22", sCulture)
                ' With the wider 2010 bottom-right image this becomes "64, 0, 234, 0".
                bgFormBottomMargin = bgBottomLeftWidth.ToString & ", 0, " & bgBottomRightWidth.ToString & ", 0"

                bgBottomFooterSource = ResCode.GetPNGBitmapImage("Office2010_Footer22", sCulture)

                bgFormHeaderCaptionMargin = bgTopLeftWidth.ToString & ", 0, " & bgTopLeftWidth.ToString & ", 0"
                bgFormHeaderCaptionHeight = 28

                bgFormSubHeaderCaptionMargin = bgTopLeftWidth.ToString & ", " & (bgFormHeaderCaptionHeight + 1).ToString & ", " & bgTopLeftWidth.ToString & ", 0"
                bgFormSubHeaderCaptionHeight = 23

                bgMinButtonImage = ResCode.GetPNGBitmapImage("Office2007_MinButton17x16", sCulture)
                bgMaxButtonImage = ResCode.GetPNGBitmapImage("Office2007_SizeButton17x16", sCulture)
                bgRstButtonImage = ResCode.GetPNGBitmapImage("Office2007_RestoreButton17x16", sCulture)
                bgClsButtonImage = ResCode.GetPNGBitmapImage("Office2007_XButton17x16", sCulture)

                'bgRibbonBar
                bgRibbonBarVisible = Visibility.Visible
                bgRibbonBackground = ResCode.GetPNGBitmapImage("Office2010_rbRibbonBG", sCulture)
                bgRibbonBarOffset = 5
                ' Shadow depth is 3 here and in Case Else, against 0 for Office 2013.
                bgRibbonBarShadowDepth = 3
                bgRibbonBarMargin = "2, 32, 2, 0"
                bgRibbonBarHeight = 120
                bgRibbonBarCornerRadius = 0
                bgRibbonBarBorderBrush = "#FF8C9294"
                ' Transparent here and in Case Else; only Office 2013 gives the ribbon bar a
                ' colour.
                bgRibbonBarBrush = "Transparent"
                bgRibbonBar2007 = Visibility.Hidden
                bgRibbonBar2010 = Visibility.Visible
                bgRibbonBar2013 = Visibility.Hidden

                'bgRibbonItem
                bgRibbonItemBorderThickness = "0, 0, 1, 0"
                bgRibbonItemBorderBrush = "#FFC5D2DF"
                bgRibbonItemBorderMargin = "4, 4, 0, 2"
                bgRibbonRightmostItemBorderMargin = "4, 4, 4, 2"
                bgRibbonItemNameBar = "Transparent"
                bgRibbonItemNameText = "#FF636D7B"
                bgRibbonItemMargin = "3, 0, 0, -4"
                bgRibbonRightmostItemMargin = "3, 0, 0, 2"



                ' Here the bottom follows the 22-pixel 2010 footer, giving "0, 152, 0, 22".
                bgBodyMargin = "0, 152, 0, " & bgBottomRightHeight.ToString
                bgDialogBodyMargin = "0, " & bgTopLeftHeight.ToString & ", 0, " & bgBottomRightHeight.ToString

                bgBodyFill = "#FFF6F6F6"
                bgControlBrushKey = "#FFF6F6F6"
                bgControlDarkDarkBrushKey = "#FF696969"
                bgHighlightTextBrushKey = "#FF000000"
                bgContainerBackgroundBrushKey = "#FFFFFFFF"

                bgItemEvenBackgroundBrushKey = "#FFFFFFFF"
                bgItemOddBackgroundBrushKey = "#FFE0F0FF"

                bgItemMouseOverG1 = "#FFFFFB55"
                bgItemMouseOverG2 = "#FFE5EB97"
                bgItemSelectedG1 = "#FFFFD1FF"
                bgItemSelectedG2 = "#FFF8B2F8"
                bgItemMOSelectedG1 = "#FFF5A7F5"
                bgItemMOSelectedG2 = "#FFF886F8"
                bgItemGradientOffset1 = 0.986
                bgItemGradientOffset2 = 0.5
                bgItemGradientStart = "1,0"
                bgItemGradientEnd = "0.5,1"

            Case Else

                ' Case Else covers "Office 2007" and any other or empty name.
                DevExpressTheme = "Office2007Blue"
                ' This overwrites the requested name. As a result, a later SetView with the same
                ' unknown name does not match CurrentSkin and resets the fonts.
                CurrentSkin = "Office 2007"
                FontFamily = "Trebuchet MS"

                FontFamily = "Trebuchet MS"

                DefaultFontSize = 13
                MediumFontSize = 12
                BigFontSize = 14
                LittleFontSize = 10
                TinyFontSize = 8
                HeaderFontSize = 26
                SubHeaderFontSize = 18
                MainWindowWidth = 1024
                MainWindowHeight = 700
                DisabledOpacity = 0.3
                GridSplitterColour = "#FF3C4E68"
                GridSplitterDisabledSize = 1
                GridSplitterEnabledSize = 3

                bgMyOverViewLeftImage = ResCode.GetPNGBitmapImage("MyOverView", sCulture)
                bgLogoutLeftImage = ResCode.GetPNGBitmapImage("LogoutLeft128", sCulture)
                bgLogoutRightImage = ResCode.GetPNGBitmapImage("LogoutRight128", sCulture)

                ' The ribbon margin below keeps its top of 32 even with this taller header;
                ' SetStyle derives neither number from the other.
                bgTopLeftHeight = 54

                bgTopLeftWidth = 127
                bgTopLeftSource = ResCode.GetPNGBitmapImage("Office2007_TopLeft127x54", sCulture)
                bgFormHeaderMargin = bgTopLeftWidth.ToString & ", 0, 0, 0"

                bgFormHeaderSource = ResCode.GetPNGBitmapImage("Office2007_Header54", sCulture)

                bgBottomRightHeight = 21
                bgBottomRightWidth = 64
                bgBottomRightSource = ResCode.GetPNGBitmapImage("Office2007_BottomRight64x21", sCulture)
                bgBottomLeftWidth = 88
                bgBottomLeftSource = ResCode.GetPNGBitmapImage("Office2007_BottomLeft88x21", sCulture)
                bgFormBottomMargin = bgBottomLeftWidth.ToString & ", 0, " & bgBottomRightWidth.ToString & ", 0"

                bgBottomFooterSource = ResCode.GetPNGBitmapImage("Office2007_Footer21", sCulture)

                bgFormHeaderCaptionMargin = bgTopLeftWidth.ToString & ", 0, " & bgTopLeftWidth.ToString & ", 0"
                bgFormHeaderCaptionHeight = 28

                bgFormSubHeaderCaptionMargin = bgTopLeftWidth.ToString & ", " & (bgFormHeaderCaptionHeight + 1).ToString & ", " & bgTopLeftWidth.ToString & ", 0"
                bgFormSubHeaderCaptionHeight = 23

                bgMinButtonImage = ResCode.GetPNGBitmapImage("Office2007_MinButton17x16", sCulture)
                bgMaxButtonImage = ResCode.GetPNGBitmapImage("Office2007_SizeButton17x16", sCulture)
                bgRstButtonImage = ResCode.GetPNGBitmapImage("Office2007_RestoreButton17x16", sCulture)
                bgClsButtonImage = ResCode.GetPNGBitmapImage("Office2007_XButton17x16", sCulture)

                'bgRibbonBar
                bgRibbonBarVisible = Visibility.Visible
                bgRibbonBackground = ResCode.GetPNGBitmapImage("Office2007_rbRibbonBG", sCulture)
                ' Offset 2 and corner radius 4 appear only in this branch.
                bgRibbonBarOffset = 2
                bgRibbonBarShadowDepth = 3
                bgRibbonBarMargin = "2, 32, 2, 0"
                bgRibbonBarHeight = 120
                bgRibbonBarCornerRadius = 4
                bgRibbonBarBorderBrush = "#FF8DB2E3"
                bgRibbonBarBrush = "Transparent"
                bgRibbonBar2007 = Visibility.Visible
                bgRibbonBar2010 = Visibility.Hidden
                bgRibbonBar2013 = Visibility.Hidden


                'bgRibbonItem
                bgRibbonItemBorderThickness = "1, 1, 1, 1"
                bgRibbonItemBorderBrush = "#FFC5D2DF"
                bgRibbonItemBorderMargin = "4, 4, -2, 2"
                bgRibbonRightmostItemBorderMargin = "4, 4, 2, 2"
                ' Only this style gives the item name bar a colour; the other two use
                ' "Transparent".
                bgRibbonItemNameBar = "#FFC1DAF1"
                bgRibbonItemNameText = "#FF3E6AAA"
                bgRibbonItemMargin = "0, 0, 0, -6"
                bgRibbonRightmostItemMargin = "0, 0, 0, 2"

                bgBodyMargin = "0, 152, 0, " & bgBottomRightHeight.ToString
                ' The 2007 header is 54 tall, so dialogs get "0, 54, 0, 21", double the top of the
                ' other styles.
                bgDialogBodyMargin = "0, " & bgTopLeftHeight.ToString & ", 0, " & bgBottomRightHeight.ToString

                ' Only this style changes the body fill. The control brush keeps the value the
                ' other styles use.
                bgBodyFill = "#FFBFDBFF"
                bgControlBrushKey = "#FFF6F6F6"
                bgControlDarkDarkBrushKey = "#FF696969"
                bgHighlightTextBrushKey = "#FF000000"
                bgContainerBackgroundBrushKey = "#FFFFFFFF"

                bgItemEvenBackgroundBrushKey = "#FFFFFFFF"
                bgItemOddBackgroundBrushKey = "#FFE0F0FF"

                bgItemMouseOverG1 = "#FFFFFB55"
                bgItemMouseOverG2 = "#FFE5EB97"
                bgItemSelectedG1 = "#FFFFD1FF"
                bgItemSelectedG2 = "#FFF8B2F8"
                bgItemMOSelectedG1 = "#FFF5A7F5"
                bgItemMOSelectedG2 = "#FFF886F8"
                bgItemGradientOffset1 = 0.986
                bgItemGradientOffset2 = 0.5
                bgItemGradientStart = "1,0"
                bgItemGradientEnd = "0.5,1"
        End Select

        ' Every path reaches this line, so the result is True whenever the method returns. An
        ' exception from a resource lookup is not caught here and passes up through SetView to its
        ' caller, leaving whatever properties were already assigned in place.
        Return True
    End Function

    ''' <summary>
    ''' SetView applies a style and then a view. Layout areas are first reset to the full layout, so
    ''' leaving Logon or Admin restores them. It returns False only when SetStyle does, after
    ''' clearing CurrentView.
    ''' </summary>
    Public Shared Function SetView(ByVal sStyle As String, ByVal sView As String) As Boolean 'main starting method
        ' Defaults to False, so the font restore below runs only when the style name equalled
        ' CurrentSkin on entry.
        Dim bSame As Boolean
        Dim sFont As String
        Dim nDefaultSize As Integer
        Dim nBigSize As Integer
        Dim nLittleSize As Integer
        Dim nTinySize As Integer
        Dim nHeaderSize As Integer
        Dim nSubHeaderSize As Integer

        sFont = ""

        ' This reset must come before the view-specific Select, which then hides areas only for
        ' Logon and Admin.
        splMenu_Visible = Visibility.Visible
        SideMenuWidth = 200

        splContentHeader_Visible = Visibility.Visible
        TopBarHeight = 100

        splOfcContentLeftBar_Visible = Visibility.Visible
        LeftBarWidth = 150

        splOfcContentRightBar_Visible = Visibility.Visible
        RightBarWidth = 150

        splOfcContentBottomBar_Visible = Visibility.Visible
        BottomBarHeight = 100

        ' These margins are reset together with the areas, so the zero margins set by Admin and
        ' Logon do not carry into the next view.
        MainContentMargin = "3, 0, 3, 0"
        CenterBodyMargin = "0, 0, 0, 3"

        ' When the style is unchanged, the font family and the default, big, little, tiny, header
        ' and sub-header sizes are saved here. That way SetStyle's built-in values do not undo
        ' sizes a caller has changed.
        If sStyle = CurrentSkin Then
            ' Example: CurrentSkin is "Office 2013", a caller has set DefaultFontSize to 16, and
            ' SetView("Office 2013", "TasksMain") runs. 16 is saved here, SetStyle writes 13, and
            ' the restore block writes 16 back, so the final value is 16. With a different style
            ' name, bSame stays False and the size ends at 13.
            bSame = True
            sFont = FontFamily
            nDefaultSize = DefaultFontSize
            nBigSize = BigFontSize
            nLittleSize = LittleFontSize
            nTinySize = TinyFontSize
            nHeaderSize = HeaderFontSize
            nSubHeaderSize = SubHeaderFontSize
        End If

        ' SetStyle runs even when the style is unchanged. Each SetView call therefore reloads
        ' every style image and raises one event per style property before the view is applied.
        If Not SetStyle(sStyle) Then
            ' Clearing goes through the setter, so every derived event fires and IsBlankView
            ' becomes Visible.
            CurrentView = ""
            Return False
        End If

        ' The saved fonts are written back after SetStyle. This raises PropertyChanged a second
        ' time for each of them.
        If bSame Then
            FontFamily = sFont
            DefaultFontSize = nDefaultSize
            BigFontSize = nBigSize
            LittleFontSize = nLittleSize
            TinyFontSize = nTinySize
            HeaderFontSize = nHeaderSize
            SubHeaderFontSize = nSubHeaderSize

        End If

        ' Nothing becomes "", so CurrentView is never Nothing after this call.
        If String.IsNullOrEmpty(sView) Then
            sView = ""
        End If
        ' Setting CurrentView raises the events for every Is* property before the Logon or Admin
        ' layout changes below are applied.
        CurrentView = sView

        ' Views other than "Logon" and "Admin" keep the full layout set at the top of this method.
        Select Case sView
            Case "Logon"
                ' SetLogonView also collapses the ribbon and rewrites bgBodyMargin, both of which
                ' SetStyle set just before. It must therefore stay after the SetStyle call, or
                ' SetStyle would put the ribbon and the 152 body top back.
                SetLogonView()
            Case "Admin"
                SetAdminView()
        End Select

        ' True even for an unknown style or view name. SetStyle falls back to the Case Else look,
        ' and an unmatched view keeps the full layout.
        Return True
    End Function

    ''' <summary>
    ''' SetIDEView picks the first style and view. For most entry assemblies these come from the
    ''' design registry key, with per-area overrides after SetView. Otherwise, or with no entry
    ''' assembly, it uses "Office 2013" and "Logon".
    ''' </summary>
    Private Shared Function SetIDEView() As Boolean
        ' Starts False; each of the three branches assigns it from a SetView call.
        Dim bOK As Boolean
        ' The key is fetched before either check, so it is requested even on the paths that never
        ' read it.
        Dim oDesignKey As Microsoft.Win32.RegistryKey = RegCode.GetDesignRegistryKey()
        ' Both are declared As String, so the Object that GetValue returns is converted implicitly
        ' when assigned.
        Dim sDesignStyle As String
        Dim sDesignView As String

        ' GetEntryAssembly returns Nothing when the process has no managed entry point. In that
        ' case the fixed default look is used.
        If Not (System.Reflection.Assembly.GetEntryAssembly Is Nothing) Then
            ' If the entry assembly's full name contains "RENTARA" (case-sensitive), the registry
            ' is not read.
            If System.Reflection.Assembly.GetEntryAssembly.FullName.IndexOf("RENTARA") < 0 Then
                ' GetValue returns the given default when the value is absent, so an empty key
                ' yields "Office 2013" and "Logon".
                sDesignStyle = oDesignKey.GetValue("DesignStyle", "Office 2013")
                ' The registry path with nothing stored therefore starts the same look as the two
                ' fixed branches below, before the overrides change the areas.
                sDesignView = oDesignKey.GetValue("DesignView", "Logon")

                ' The result of SetView is kept, but the overrides below run whatever it returns.
                bOK = SetView(sDesignStyle, sDesignView)

                ' These overrides must come after SetView, which has just reset every area to
                ' Visible. They win even over the Logon and Admin layouts. For example, Logon with
                ' TopBarVisible "True" shows the top bar again at the registry height. CBool
                ' accepts "True", "False" or a number and throws InvalidCastException on any other
                ' text.
                If CBool(oDesignKey.GetValue("TopBarVisible", "False")) Then
                    splContentHeader_Visible = System.Windows.Visibility.Visible
                Else
                    ' An absent or false setting hides the area with Hidden, not Collapsed.
                    splContentHeader_Visible = System.Windows.Visibility.Hidden
                End If
                ' The registry value is converted implicitly to Integer. Text that is not a number
                ' throws InvalidCastException.
                TopBarHeight = oDesignKey.GetValue("TopBarHeight", "100")

                ' The same pattern is used for the left bar. Example: with no LeftBarVisible value
                ' and the view "TasksMain", SetView has just shown the left bar at 150. This line
                ' hides it again, and the next line keeps the width at 150.
                If CBool(oDesignKey.GetValue("LeftBarVisible", "False")) Then
                    splOfcContentLeftBar_Visible = System.Windows.Visibility.Visible
                Else
                    splOfcContentLeftBar_Visible = System.Windows.Visibility.Hidden
                End If
                ' The width comes from the registry whether or not the bar is Visible, so a hidden
                ' bar still reports the stored width.
                LeftBarWidth = oDesignKey.GetValue("LeftBarWidth", "150")

                If CBool(oDesignKey.GetValue("RightBarVisible", "False")) Then
                    splOfcContentRightBar_Visible = System.Windows.Visibility.Visible
                Else
                    splOfcContentRightBar_Visible = System.Windows.Visibility.Hidden
                End If
                RightBarWidth = oDesignKey.GetValue("RightBarWidth", "150")

                If CBool(oDesignKey.GetValue("BottomBarVisible", "False")) Then
                    splOfcContentBottomBar_Visible = System.Windows.Visibility.Visible
                Else
                    splOfcContentBottomBar_Visible = System.Windows.Visibility.Hidden
                End If
                ' An absent value gives the text "100", which the Integer setter receives as 100,
                ' the same value SetView's reset assigns.
                BottomBarHeight = oDesignKey.GetValue("BottomBarHeight", "100")
            Else
                ' The fixed branches call SetView only, so the Logon layout stays as SetLogonView
                ' left it, with no registry overrides.
                bOK = SetView("Office 2013", "Logon")
            End If
        Else
            bOK = SetView("Office 2013", "Logon")
        End If

        Return bOK
    End Function

    ''' <summary>
    ''' The Admin view keeps the side menu at 200 and hides the other four areas with zero sizes and
    ''' zero margins. The ribbon and body margin stay as SetStyle left them.
    ''' </summary>
    Private Shared Sub SetAdminView()

        ' SetView has already made the menu Visible at 200, so on that path these two lines keep
        ' the same values, though they raise their events again.
        splMenu_Visible = Visibility.Visible
        SideMenuWidth = 200

        ' In WPF, Hidden still reserves layout space, unlike Collapsed. Each area here also gets a
        ' size of 0.
        splContentHeader_Visible = Visibility.Hidden
        TopBarHeight = 0


        splOfcContentLeftBar_Visible = Visibility.Hidden
        LeftBarWidth = 0

        splOfcContentRightBar_Visible = Visibility.Hidden
        RightBarWidth = 0

        ' The main content margin is zeroed only in Admin and Logon. The next SetView puts "3, 0,
        ' 3, 0" back.
        MainContentMargin = "0, 0, 0, 0"

        splOfcContentBottomBar_Visible = Visibility.Hidden
        CenterBodyMargin = "0, 0, 0, 0"
        BottomBarHeight = 0

    End Sub

    ''' <summary>
    ''' The Logon view removes the ribbon and every layout area, and pulls the body up to sit under
    ''' the header.
    ''' </summary>
    Private Shared Sub SetLogonView()

        ' The ribbon bar is Collapsed so it takes no space. The three variants are only Hidden,
        ' but they sit inside it.
        bgRibbonBarVisible = Visibility.Collapsed
        bgRibbonBar2007 = Visibility.Hidden
        bgRibbonBar2010 = Visibility.Hidden
        bgRibbonBar2013 = Visibility.Hidden

        ' This must run after SetStyle, because it reads that style's header and footer heights.
        ' It gives "0, 27, 0, 21" for Office 2013, "0, 27, 0, 22" for Office 2010 and "0, 54, 0,
        ' 21" for Office 2007.
        bgBodyMargin = "0, " & bgTopLeftHeight.ToString & ", 0, " & bgBottomRightHeight.ToString

        ' Logon is the only view that hides the menu and sets its width to 0.
        splMenu_Visible = Visibility.Hidden
        SideMenuWidth = 0

        splContentHeader_Visible = Visibility.Hidden
        TopBarHeight = 0

        splOfcContentLeftBar_Visible = Visibility.Hidden
        LeftBarWidth = 0

        splOfcContentRightBar_Visible = Visibility.Hidden
        RightBarWidth = 0

        MainContentMargin = "0, 0, 0, 0"
        splOfcContentBottomBar_Visible = Visibility.Hidden
        CenterBodyMargin = "0, 0, 0, 0"
        BottomBarHeight = 0

    End Sub

    ''' <summary>
    ''' The image is looked up with the culture current at the time of the call, not the one
    ''' SetStyle used.
    ''' </summary>
    Public Shared Function GetImageSource(ByVal sName As String) As System.Windows.Media.ImageSource
        ' The name is passed through unchanged, with no style prefix added, so callers give the
        ' full resource name, such as one of the names used in SetStyle.
        Return ResCode.GetPNGBitmapImage(sName, CultureInfo.CurrentCulture.Name)
    End Function

    ''' <summary>
    ''' Visible only when CurrentView is empty. A non-empty view never equals "", so the IsThisView
    ''' branch always gives Collapsed.
    ''' </summary>
    Public Shared ReadOnly Property IsBlankView As Visibility
        Get
            Dim vResult As Visibility

            If String.IsNullOrEmpty(CurrentView) Then
                vResult = Visibility.Visible
            Else
                vResult = IsThisView("")
            End If

            Return vResult
        End Get
    End Property

    Public Shared ReadOnly Property IsAdminView As Visibility
        Get
            ' Example: CurrentView "Admin" gives Visible, but "AdminUsers" gives Collapsed,
            ' because IsThisView needs an exact match.
            Return IsThisView("Admin")
        End Get
    End Property

    ''' <summary>
    ''' Unlike IsThisView, an empty CurrentView gives Visible here. Only the exact "Logon" view
    ''' gives Collapsed.
    ''' </summary>
    Public Shared ReadOnly Property IsNotLogonView As Visibility
        Get
            Dim vResult As Visibility

            If String.IsNullOrEmpty(CurrentView) Then
                vResult = Visibility.Visible
            Else
                If CurrentView = "Logon" Then
                    vResult = Visibility.Collapsed
                Else
                    vResult = Visibility.Visible
                End If
            End If

            Return vResult
        End Get
    End Property

    Public Shared ReadOnly Property IsLogonView As Visibility
        Get
            ' This is the exact opposite of IsNotLogonView in every case, including an empty view:
            ' empty gives Collapsed here and Visible there.
            Return IsThisView("Logon")
        End Get
    End Property

    ''' <summary>
    ''' IndexOf(...) = 0 tests for a case-sensitive prefix. "TasksMain" makes both this and
    ''' IsTasksMainView Visible.
    ''' </summary>
    Public Shared ReadOnly Property IsTasksSuite As Visibility
        Get
            Dim vResult As Visibility

            If String.IsNullOrEmpty(CurrentView) Then
                vResult = Visibility.Collapsed
            Else
                ' IndexOf with a String argument uses culture-sensitive comparison in .NET, so
                ' this prefix test follows the current culture's rules, not ordinal ones. The same
                ' applies to every other IndexOf test in these suite properties.
                If CurrentView.IndexOf("Tasks") = 0 Then
                    vResult = Visibility.Visible
                Else
                    vResult = Visibility.Collapsed
                End If
            End If

            Return vResult
        End Get
    End Property

    Public Shared ReadOnly Property IsTasksMainView As Visibility
        Get
            ' Example: "TasksMainList" starts with "Tasks", so IsTasksSuite is Visible, yet this
            ' exact-match test gives Collapsed.
            Return IsThisView("TasksMain")
        End Get
    End Property

    Public Shared ReadOnly Property IsSearchOpenSuite As Visibility
        Get
            Dim vResult As Visibility

            If String.IsNullOrEmpty(CurrentView) Then
                vResult = Visibility.Collapsed
            Else
                ' Any "SearchOpen..." view is Visible here. "SearchOpenBills" and
                ' "SearchOpenCheques" are therefore also Visible in IsAccountsSuite at the same
                ' time.
                If CurrentView.IndexOf("SearchOpen") = 0 Then
                    vResult = Visibility.Visible
                Else
                    vResult = Visibility.Collapsed
                End If
            End If

            Return vResult
        End Get
    End Property

    Public Shared ReadOnly Property IsClientCaseSuite As Visibility
        Get
            Dim vResult As Visibility

            If String.IsNullOrEmpty(CurrentView) Then
                vResult = Visibility.Collapsed
            Else
                ' Example: "ClientCaseNew" matches this prefix test. "AccountsLedger" fails it but
                ' matches the next test, because "Ledger" may appear anywhere in the name, not
                ' only at the start.
                If CurrentView.IndexOf("ClientCase") = 0 Then
                    vResult = Visibility.Visible
                ElseIf CurrentView.IndexOf("Ledger") > -1 Then
                    vResult = Visibility.Visible
                Else
                    vResult = Visibility.Collapsed
                End If
            End If

            Return vResult
        End Get
    End Property

    Public Shared ReadOnly Property IsAccountsSuite As Visibility
        Get
            Dim vResult As Visibility

            If String.IsNullOrEmpty(CurrentView) Then
                vResult = Visibility.Collapsed
            Else
                ' These two prefixes also start with "SearchOpen", so IsSearchOpenSuite is Visible
                ' for the same views.
                If CurrentView.IndexOf("SearchOpenBills") = 0 Then
                    vResult = Visibility.Visible
                ElseIf CurrentView.IndexOf("SearchOpenCheques") = 0 Then
                    vResult = Visibility.Visible
                Else
                    vResult = Visibility.Collapsed
                End If
            End If

            Return vResult
        End Get
    End Property

    Public Shared ReadOnly Property IsTimeCostingSuite As Visibility
        Get
            Dim vResult As Visibility

            If String.IsNullOrEmpty(CurrentView) Then
                vResult = Visibility.Collapsed
            Else
                ' Example: "TimeCostingEntry" gives Visible, while "MyTimeCosting" gives
                ' Collapsed, because the prefix must sit at index 0.
                If CurrentView.IndexOf("TimeCosting") = 0 Then
                    vResult = Visibility.Visible
                Else
                    vResult = Visibility.Collapsed
                End If
            End If

            Return vResult
        End Get
    End Property

    Public Shared ReadOnly Property IsStrongRoomSuite As Visibility
        Get
            Dim vResult As Visibility

            If String.IsNullOrEmpty(CurrentView) Then
                vResult = Visibility.Collapsed
            Else
                If CurrentView.IndexOf("StrongRoom") = 0 Then
                    vResult = Visibility.Visible
                Else
                    vResult = Visibility.Collapsed
                End If
            End If

            Return vResult
        End Get
    End Property

    ''' <summary>
    ''' This is the Boolean form of IsNotLogonView, with the same rule: True for empty or any view
    ''' other than "Logon".
    ''' </summary>
    Public Shared ReadOnly Property bIsNotLogonView As Boolean
        Get
            ' bIsNotLogonView and IsNotLogonView apply the same rule in two types, so a change to
            ' one must be made to the other too. The CurrentView setter announces both.
            Dim bResult As Boolean

            If String.IsNullOrEmpty(CurrentView) Then
                bResult = True
            Else
                If CurrentView = "Logon" Then
                    bResult = False
                Else
                    bResult = True
                End If
            End If

            Return bResult
        End Get
    End Property

    ''' <summary>
    ''' These resource lookups run on every read and are not cached.
    ''' </summary>
    Public Shared ReadOnly Property DoNotShowAgain As String
        Get
            Return GetResourceString("DoNotShowAgain")
        End Get
    End Property

    Public Shared ReadOnly Property DoNotShowAgainAndRemember As String
        Get
            Return GetResourceString("DoNotShowAgainAndRemember")
        End Get
    End Property

    ''' <summary>
    ''' ParamArray lets callers pass zero or more values. They reach ResCode.GetResourceString as
    ''' one array, which is empty when none are given.
    ''' </summary>
    Public Shared Function GetResourceString(ByVal sIdentifier As String, ParamArray sValues() As String) As String
        Return ResCode.GetResourceString(sIdentifier, sValues)
    End Function

    ''' <summary>
    ''' An empty CurrentView gives Collapsed for every name, and otherwise only an exact match gives
    ''' Visible.
    ''' </summary>
    Private Shared Function IsThisView(ByVal sView As String) As Visibility
        Dim vResult As Visibility

        If String.IsNullOrEmpty(CurrentView) Then
            vResult = Visibility.Collapsed
        Else
            ' Plain string equality, so "Logon " with a trailing space does not match "Logon".
            If CurrentView = sView Then
                vResult = Visibility.Visible
            Else
                vResult = Visibility.Collapsed
            End If
        End If

        Return vResult
    End Function


End Class
