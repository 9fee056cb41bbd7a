' Defines a replacement main menu that holds appearance settings for the sidebar, menu bar,
' highlighted items, checked items, fonts, separators and an image list, each exposed as a
' designer property with a category and description. Nothing here draws; the properties only store
' values and return them. The constructor asks Windows for its version and theme state and, on
' themed systems of version 5.1 or later, replaces the default menu bar and highlight colors with
' the current system colors. The two font properties pair with private ShouldSerialize and Reset
' methods that the designer finds by name. Brighten and Darken derive secondary colors from a base
' color.
Option Explicit On 
Option Strict On

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Namespace MagicForms
Public Class MainMenu
    Inherits System.Windows.Forms.MainMenu

#Region " Component Designer generated code "

    ''' <summary>
    ''' Designer constructor: MyClass.New runs this class's own parameterless constructor, so the
    ''' theme colors are read, and then the menu joins the container so it is disposed with it. A
    ''' Nothing container throws here after the menu is already built.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    Public Sub New()
        MyBase.New()

        ' Owned container that Dispose releases when disposing is True.
        components = New System.ComponentModel.Container()

        ' The version test accepts 5.1 and up, so 5.0 fails while 5.1 and 6.0 pass. Because
        ' AndAlso short-circuits, IsAppThemed in uxtheme.dll is only called once the version test
        ' has passed. Without a theme, the field initializers' SystemColors values stay in place.
        If (System.Environment.OSVersion.Version.Major > 5 OrElse _
            (System.Environment.OSVersion.Version.Major = 5 AndAlso _
            System.Environment.OSVersion.Version.Minor >= 1)) AndAlso _
            IsAppThemed Then

            ' GetSysColor returns a COLORREF laid out as 0x00BBGGRR. Color.FromArgb(Integer) reads
            ' that same integer as AARRGGBB, so here red and blue come out swapped and alpha is 0.
            _MBDefaultColor = Color.FromArgb(GetSysColor(COLOR_MENUBAR))
            _HLDefaultColor = Color.FromArgb(GetSysColor(COLOR_MENUHILIGHT))
            ' Swaps blue and red back and forces alpha to 255. For example, a COLORREF with R=160,
            ' G=208, B=240 is first read as A=0, R=240, B=160. This line restores R=160, B=240 and
            ' makes the color opaque.
            _MBDefaultColor = Color.FromArgb(255, _MBDefaultColor.B, _MBDefaultColor.G, _MBDefaultColor.R)
            ' The three-argument FromArgb also gives alpha 255, so both default colors end up
            ' opaque.
            _HLDefaultColor = Color.FromArgb(_HLDefaultColor.B, _HLDefaultColor.G, _HLDefaultColor.R)
            ' On themed systems the second highlight color is a brightened version of the theme
            ' highlight. The unthemed default set by the field initializer is a darkened
            ' SystemColors.Highlight instead.
            _HLDefaultColor2 = Brighten(_HLDefaultColor)

        End If

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed resources are released only on an explicit Dispose. The base class is disposed
        ' in either case.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' Win32 call telling whether the application is drawn with visual styles. It is used only in
    ''' the constructor's theme test.
    ''' </summary>
    <DllImport("uxtheme.dll", EntryPoint:="IsAppThemed", CallingConvention:=CallingConvention.StdCall)> Public Shared Function IsAppThemed() As Boolean
    End Function
    ''' <summary>
    ''' Win32 call returning a system color as a COLORREF, with red in the low byte.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetSysColor", CallingConvention:=CallingConvention.StdCall)> Private Shared Function GetSysColor(ByVal index As Integer) As Integer
    End Function

    ''' <summary>
    ''' Win32 system color indexes passed to GetSysColor.
    ''' </summary>
    Private Const COLOR_MENUHILIGHT As Integer = 29
    Private Const COLOR_MENUBAR As Integer = 30

    Private _SeparatorColor As Color = SystemColors.GrayText
    Private _SeparatorHalfSize As Boolean = False
    Private _Separator3D As Boolean = True
    Private _Forecolor As Color = SystemColors.MenuText
    ''' <summary>
    ''' Starting font, compared against SystemInformation.MenuFont by ShouldSerializeFont so the
    ''' designer writes it only once it has been changed.
    ''' </summary>
    Private _Font As Font = SystemInformation.MenuFont
    Private _BackColor As Color = SystemColors.Menu
    Private _ImageList As ImageList

    '*** sidebar properties
    Private _SBColor As Color = SystemColors.Control
    Private _SBColor2 As Color = SystemColors.Menu
    Private _SBColorStyle As MMColorStyle = MMColorStyle.DefaultGradient

    '*** menu bar properties
    Private _MBShowShadow As Boolean = True             'the menu bar shadow
    Private _MBShowBorder As Boolean = False            'whether to show a border around unselected items
    Private _MBBorderColor As Color = Color.Black
    ''' <summary>
    ''' No initializer, so this holds the enum's zero value, LinearGradientMode.Horizontal.
    ''' </summary>
    Private _MBGradientDirection As LinearGradientMode  'how to draw the background gradient on selected items
    Private _MBColor As Color = SystemColors.Menu
    Private _MBColor2 As Color = SystemColors.Control
    Private _MBColorStyle As MMColorStyle = MMColorStyle.DefaultColor
    ''' <summary>
    ''' Starts as SystemColors.Menu and is replaced by the constructor on themed systems. Both
    ''' DefaultMenuBarColor and StandardMenuBarColor return it.
    ''' </summary>
    Private _MBDefaultColor As Color = SystemColors.Menu

    '*** highlight properties
    Private _HLColorStyle As MMColorStyle = MMColorStyle.DefaultColor
    Private _HLColor As Color = SystemColors.Highlight
    ''' <summary>
    ''' Field initializers can call Darken because it is Shared. For example, a highlight of
    ''' (51,153,255) gives (25,76,127).
    ''' </summary>
    Private _HLColor2 As Color = Darken(SystemColors.Highlight)
    ''' <summary>
    ''' Default highlight pair, replaced by the constructor with the theme highlight and a
    ''' brightened copy of it when themes are active.
    ''' </summary>
    Private _HLDefaultColor As Color = SystemColors.Highlight
    Private _HLDefaultColor2 As Color = Darken(SystemColors.Highlight)
    Private _HLGradientDirection As LinearGradientMode = LinearGradientMode.Horizontal
    ''' <summary>
    ''' The border default is derived the same way as _HLColor2, so at start both hold the same
    ''' darkened highlight.
    ''' </summary>
    Private _HLBorderColor As Color = Darken(SystemColors.Highlight)
    Private _HLForecolor As Color = SystemColors.HighlightText
    Private _HiliteCoversSidebar As Boolean = False     'whether the hilite rect will cover the sidebar
    Private _HLFont As Font = SystemInformation.MenuFont
    Private _HLIconEffect As MMIconEffect = MMIconEffect.Shadow
    Private _HLIconShadowColor As Color = SystemColors.GrayText

    '*** checked properties
    Private _CHIconShadowColor As Color = Color.Navy
    Private _CHBorderColor As Color = Color.Navy
    ''' <summary>
    ''' The DefaultValue strings on the checked-item properties restate these RGB initializers so
    ''' the designer can tell when a value has changed.
    ''' </summary>
    Private _CHShadowColor As Color = Color.FromArgb(128, 128, 255)
    Private _CHBackColor As Color = Color.FromArgb(192, 192, 255)
    Private _CHCheckColor As Color = Color.Navy
    ''' <summary>
    ''' Explicit alpha of 255, which matches what the three-argument FromArgb gives the other
    ''' checked-item colors.
    ''' </summary>
    Private _CHDisabledBackColor As Color = Color.FromArgb(255, 197, 194, 184)
    Private _CHDefaultCheckedImage As Image = Nothing

#Region " MainMenu Enhancements "

#Region " Sidebar "
    '*** sidebar properties
    <Category("Sidebar"), Description("The color of the sidebar."), DefaultValue(GetType(Color), "Control")> _
    Public Property sbColor() As Color
        Get
            Return _SBColor
        End Get
        Set(ByVal Value As Color)
            _SBColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Each DefaultValue string names the SystemColors member used by the matching field
    ''' initializer. The designer writes the property only when it differs and offers Reset to
    ''' restore that value, so the two must be kept in step.
    ''' </summary>
    <Category("Sidebar"), Description("The color the sidebar fades to."), DefaultValue(GetType(Color), "Menu")> _
    Public Property sbColor2() As Color
        Get
            Return _SBColor2
        End Get
        Set(ByVal Value As Color)
            _SBColor2 = Value
        End Set
    End Property
    <Category("Sidebar"), Description("How to apply the selected colors to the sidebar."), DefaultValue(GetType(MMColorStyle), "DefaultGradient")> _
    Public Property sbColorStyle() As MMColorStyle
        Get
            Return _SBColorStyle
        End Get
        Set(ByVal Value As MMColorStyle)
            _SBColorStyle = Value
        End Set
    End Property
#End Region

#Region " Menu Bar "
    '*** menu bar properties
    <Category("Menu Bar"), Description("The border color of items on the menu bar."), DefaultValue(GetType(Color), "Black")> _
    Public Property mbBorderColor() As Color
        Get
            Return _MBBorderColor
        End Get
        Set(ByVal Value As Color)
            _MBBorderColor = Value
        End Set
    End Property
    <Category("Menu Bar"), Description("Background color of the menu bar."), DefaultValue(GetType(Color), "Menu")> _
    Public Property mbColor() As Color
        Get
            Return _MBColor
        End Get
        Set(ByVal Value As Color)
            _MBColor = Value
        End Set
    End Property
    ''' <summary>
    ''' There is no DefaultValue attribute here, so the designer has no default to compare against
    ''' for this color.
    ''' </summary>
    <Category("Menu Bar"), Description("Color that the menu bar fades to.")> _
    Public Property mbColor2() As Color
        Get
            Return _MBColor2
        End Get
        Set(ByVal Value As Color)
            _MBColor2 = Value
        End Set
    End Property
    <Category("Menu Bar"), Description("Whether as shadow is shown under selected menu bar items."), DefaultValue(True)> _
    Public Property mbShowShadow() As Boolean
        Get
            Return _MBShowShadow
        End Get
        Set(ByVal Value As Boolean)
            _MBShowShadow = Value
        End Set
    End Property
    <Category("Menu Bar"), Description("If true, a border will be shown around unselected menu bar items."), DefaultValue(False)> _
    Public Property mbShowBorder() As Boolean
        Get
            Return _MBShowBorder
        End Get
        Set(ByVal Value As Boolean)
            _MBShowBorder = Value
        End Set
    End Property
    <Category("Menu Bar"), Description("Whether or not a fill will be applied to the menu bar. This will be true if the mbColorStyle property is set to anything other than DefaultColor.")> _
    Public ReadOnly Property mbFilled() As Boolean
        Get
            ' Derived only from mbColorStyle: any style other than DefaultColor counts as filled.
            ' It has no setter, so it is not persisted.
            If _MBColorStyle = MMColorStyle.DefaultColor Then Return False
            Return True
        End Get
    End Property
    <Category("Menu Bar"), Description("How the colors are applied to the menu bar."), DefaultValue(GetType(MMColorStyle), "DefaultColor")> _
    Public Property mbColorStyle() As MMColorStyle
        Get
            Return _MBColorStyle
        End Get
        Set(ByVal Value As MMColorStyle)
            _MBColorStyle = Value
        End Set
    End Property
    ''' <summary>
    ''' No DefaultValue attribute. The backing field starts at Horizontal.
    ''' </summary>
    <Category("Menu Bar"), Description("The direction of the gradient applied to the menu bar.")> _
     Public Property mbGradientDirection() As LinearGradientMode
        Get
            Return _MBGradientDirection
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.LinearGradientMode)
            _MBGradientDirection = Value
        End Set
    End Property

#End Region

#Region " Highlight "
    '*** highlight properties
    <Category("Highlight"), Description("How being highlighted effects the appearance of icons."), DefaultValue(GetType(MMIconEffect), "Shadow")> _
    Public Property hlIconEffect() As MMIconEffect
        Get
            Return _HLIconEffect
        End Get
        Set(ByVal Value As MMIconEffect)
            _HLIconEffect = Value
        End Set
    End Property
    <Category("Highlight"), Description("The color of an icon's shadow (if applicable)."), DefaultValue(GetType(Color), "GrayText")> _
    Public Property hlIconShadow() As Color
        Get
            Return _HLIconShadowColor
        End Get
        Set(ByVal Value As Color)
            _HLIconShadowColor = Value
        End Set
    End Property
    <Category("Highlight"), Description("The font used for highlighted items.")> _
    Public Property hlFont() As Font
        Get
            Return _HLFont
        End Get
        Set(ByVal Value As System.Drawing.Font)
            ' Equals on a Nothing argument is False, so a Nothing value passes this check.
            ' ResethlFont then sets the property to the menu font, re-entering this setter once
            ' with a non-Nothing value, and that call either exits here or assigns it.
            If _HLFont.Equals(Value) Then Exit Property
            If IsNothing(Value) Then ResethlFont() Else _HLFont = Value
        End Set
    End Property
    <Category("Highlight"), Description("Color of text of a selected or highlighted item"), DefaultValue(GetType(Color), "HighlightText")> _
    Public Property hlForeColor() As Color
        Get
            Return _HLForecolor
        End Get
        Set(ByVal Value As Color)
            _HLForecolor = Value
        End Set
    End Property
    <Category("Highlight"), Description("Whether the selection rectangle will cover the sidebar."), DefaultValue(False)> _
    Public Property hlCoverSidebar() As Boolean
        Get
            Return _HiliteCoversSidebar
        End Get
        Set(ByVal Value As Boolean)
            _HiliteCoversSidebar = Value
        End Set
    End Property
    <Category("Highlight"), Description("How colors will be applied to a highlighted menu item."), DefaultValue(GetType(MMColorStyle), "DefaultColor")> _
    Public Property hlColorStyle() As MMColorStyle
        Get
            Return _HLColorStyle
        End Get
        Set(ByVal Value As MMColorStyle)
            _HLColorStyle = Value
        End Set
    End Property
    <Category("Highlight"), Description("Color of a highlighted item."), DefaultValue(GetType(Color), "Highlight")> _
    Public Property hlColor() As Color
        Get
            Return _HLColor
        End Get
        Set(ByVal Value As Color)
            _HLColor = Value
        End Set
    End Property
    <Category("Highlight"), Description("Color a highlighted item will fade to.")> _
    Public Property hlColor2() As Color
        Get
            Return _HLColor2
        End Get
        Set(ByVal Value As Color)
            _HLColor2 = Value
        End Set
    End Property
    <Category("Highlight"), Description("The direction in which a gradient will be drawn."), DefaultValue(GetType(LinearGradientMode), "Horizontal")> _
    Public Property hlGradientDirection() As LinearGradientMode
        Get
            Return _HLGradientDirection
        End Get
        Set(ByVal Value As System.Drawing.Drawing2D.LinearGradientMode)
            _HLGradientDirection = Value
        End Set
    End Property
    ''' <summary>
    ''' The default is computed by Darken, which an attribute cannot express, so no DefaultValue is
    ''' given.
    ''' </summary>
    <Category("Highlight"), Description("Color used for the border of a highlighted item.")> _
    Public Property hlBorderColor() As Color
        Get
            Return _HLBorderColor
        End Get
        Set(ByVal Value As Color)
            _HLBorderColor = Value
        End Set
    End Property

#End Region

#Region " Checked Items "
    '*** checked properties
    <Category("Checked Items"), Description("The default image for a checked menu item."), DefaultValue(GetType(Image), "None")> _
    Public Property chDefaultImage() As Image
        Get
            Return _CHDefaultCheckedImage
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _CHDefaultCheckedImage = Value
        End Set
    End Property
    <Category("Checked Items"), Description("Color of the shadow for a check mark."), DefaultValue(GetType(Color), "128, 128, 255")> _
    Public Property chShadowColor() As Color
        Get
            Return _CHShadowColor
        End Get
        Set(ByVal Value As Color)
            _CHShadowColor = Value
        End Set
    End Property
    <Category("Checked Items"), Description("Border color for a check mark."), DefaultValue(GetType(Color), "Navy")> _
    Public Property chBorderColor() As Color
        Get
            Return _CHBorderColor
        End Get
        Set(ByVal Value As Color)
            _CHBorderColor = Value
        End Set
    End Property
    <Category("Checked Items"), Description("Back color for a check mark."), DefaultValue(GetType(Color), "192, 192, 255")> _
    Public Property chBackColor() As Color
        Get
            Return _CHBackColor
        End Get
        Set(ByVal Value As Color)
            _CHBackColor = Value
        End Set
    End Property
    <Category("Checked Items"), Description("Back color for a disabled check mark."), DefaultValue(GetType(Color), "197, 194, 184")> _
    Public Property ChDisabledBackColor() As Color
        Get
            Return _CHDisabledBackColor
        End Get
        Set(ByVal Value As Color)
            _CHDisabledBackColor = Value
        End Set
    End Property
    <Category("Checked Items"), Description("The Color of a check mark.")> _
    Public Property chCheckColor() As Color
        Get
            Return _CHCheckColor
        End Get
        Set(ByVal Value As Color)
            _CHCheckColor = Value
        End Set
    End Property
#End Region

#End Region

    <Category("Appearance"), Description("The font used for menus.")> _
    Public Shadows Property Font() As Font
        Get
            Return _Font
        End Get
        Set(ByVal Value As Font)
            ' Same pattern as hlFont: Nothing re-enters the setter through ResetFont with
            ' SystemInformation.MenuFont. An equal font leaves the field untouched.
            If _Font.Equals(Value) Then Exit Property
            If Value Is Nothing Then ResetFont() Else _Font = Value
        End Set
    End Property
    <Category("Appearance"), Description("Backcolor of the menus."), DefaultValue(GetType(Color), "Menu")> _
    Public Property BackColor() As Color
        Get
            Return _BackColor
        End Get
        Set(ByVal Value As Color)
            _BackColor = Value
        End Set
    End Property
    <Category("Appearance"), Description("The color of menu text."), DefaultValue(GetType(Color), "MenuText")> _
    Public Property ForeColor() As Color
        Get
            Return _Forecolor
        End Get
        Set(ByVal Value As Color)
            _Forecolor = Value
        End Set
    End Property
    <Category("Appearance"), Description("The color of a separator line.")> _
    Public Property SeparatorColor() As Color
        Get
            Return _SeparatorColor
        End Get
        Set(ByVal Value As Color)
            _SeparatorColor = Value
        End Set
    End Property
    <Category("Appearance"), Description("If True the separator will be half as wide as normal and centered."), DefaultValue(False)> _
     Public Property SeparatorHalfSize() As Boolean
        Get
            Return _SeparatorHalfSize
        End Get
        Set(ByVal Value As Boolean)
            _SeparatorHalfSize = Value
        End Set
    End Property
    ''' <summary>
    ''' The list is only stored here; the menu does not dispose it.
    ''' </summary>
    <Category("Appearance"), Description("Image list to use for menu images"), DefaultValue(GetType(ImageList), Nothing)> _
    Public Property ImageList() As ImageList
        Get
            Return _ImageList
        End Get
        Set(ByVal Value As ImageList)
            _ImageList = Value
        End Set
    End Property
    <Category("Appearance"), Description("If True the separator will be drawn with a 3D effect instead of using the specified color."), DefaultValue(True)> _
    Public Property Separator3D() As Boolean
        Get
            Return _Separator3D
        End Get
        Set(ByVal Value As Boolean)
            _Separator3D = Value
        End Set
    End Property

    ''' <summary>
    ''' The designer finds ShouldSerializeFont, ShouldSerializehlFont, ResetFont and ResethlFont by
    ''' name, even though they are private. Each font is written only when it differs by value from
    ''' the system menu font.
    ''' </summary>
    Private Function ShouldSerializeFont() As Boolean
        Return Not _Font.Equals(SystemInformation.MenuFont)
    End Function
    Private Function ShouldSerializehlFont() As Boolean
        Return Not _HLFont.Equals(SystemInformation.MenuFont)
    End Function
    ''' <summary>
    ''' Assigns through the property rather than the field, so the setter's equality check applies.
    ''' </summary>
    Private Sub ResetFont()
        Font = SystemInformation.MenuFont
    End Sub
    Private Sub ResethlFont()
        hlFont = SystemInformation.MenuFont
    End Sub

    ''' <summary>
    ''' Hidden from the property grid. It returns the themed menu bar color read in the constructor,
    ''' or SystemColors.Menu when no theme was detected.
    ''' </summary>
    <Description("Standard color of the menu bar. If visual styles are enabled this may be differnt from SystemColors.Menu"), Browsable(False)> Public ReadOnly Property DefaultMenuBarColor() As Color
        Get
            Return _MBDefaultColor
        End Get
    End Property
    ''' <summary>
    ''' Highlight counterpart of DefaultMenuBarColor: the theme highlight when themes are active,
    ''' otherwise SystemColors.Highlight.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Property hlDefaultColor() As Color
        Get
            Return _HLDefaultColor
        End Get
    End Property
    ''' <summary>
    ''' Second default highlight color: a brightened theme highlight on themed systems, otherwise a
    ''' darkened SystemColors.Highlight.
    ''' </summary>
    <Browsable(False)> Public ReadOnly Property hlDefaultColor2() As Color
        Get
            Return _HLDefaultColor2
        End Get
    End Property

    ''' <summary>
    ''' Returns the same field as DefaultMenuBarColor but carries no Browsable(False), so it remains
    ''' visible in the property grid as read-only.
    ''' </summary>
    Public ReadOnly Property StandardMenuBarColor() As Color
        Get
            Return _MBDefaultColor
        End Get
    End Property

    ''' <summary>
    ''' Moves each channel halfway toward 255 using integer division. For example, (51,153,255)
    ''' becomes (153,204,255), since 51 plus 204\2 is 153. The input's alpha is dropped and the
    ''' result is opaque.
    ''' </summary>
    Private Shared Function Brighten(ByVal Color As System.Drawing.Color) As System.Drawing.Color
        Dim Red As Integer = Color.R
        Dim Green As Integer = Color.G
        Dim Blue As Integer = Color.B
        ' A result can never exceed 255, because at most half the remaining distance to 255 is
        ' added.
        Red += (255 - Red) \ 2
        Green += (255 - Green) \ 2
        Blue += (255 - Blue) \ 2
        Return System.Drawing.Color.FromArgb(Red, Green, Blue)
    End Function
    ''' <summary>
    ''' Halves each channel with integer division, so 255 becomes 127 and 1 becomes 0. The input's
    ''' alpha is dropped and the result is opaque.
    ''' </summary>
    Private Shared Function Darken(ByVal Color As System.Drawing.Color) As System.Drawing.Color
        Dim Red As Byte = Color.R
        Dim Green As Byte = Color.G
        Dim Blue As Byte = Color.B
        Return System.Drawing.Color.FromArgb(Red \ 2, Green \ 2, Blue \ 2)
    End Function
End Class
End Namespace
