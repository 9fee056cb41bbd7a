''' <summary>
''' Named constants shared by the program; some are bit sets whose members combine with Or, the rest
''' are plain value lists.
''' </summary>
Public Enum ScreenColor As Byte
  Grey = 0
  Orange = 1
  Green = 2
  Brown = 3
End Enum

Public Enum WarningType
  General
  Raft
End Enum
Public Enum RomChars As Byte
  Comma = 40
  Exclamation = 41
  Apostrophe = 42
  Ampersand = 43
  Period = 44
  Quote = 45
  Question = 46
  Dash = 47
  Space = 36
  SilentSpace = 37
  NewlineFlag = &H80
  DoubleNewlineFlag = &H40
  ''' <summary>
  ''' &amp;HC0 equals &amp;H80 Or &amp;H40, so both newline bits are set.
  ''' </summary>
  StringTerminationFlag = &HC0
End Enum
Public Enum PasteItems
  Color = &H1
  Flag = &H2
  Enemy = &H4
  Cave = &H8
  Landscape = &H10
  ''' <summary>
  ''' All is 1+2+4+8+&amp;H10 = &amp;H1F, every paste bit.
  ''' </summary>
  All = &H1F
End Enum

<Flags>
Public Enum MMCheckStyle
  Icon = &H0
  CustomCheckMark = &H1
  DefaultCheckMark = &H2
  ''' <summary>
  ''' Boxed styles add &amp;H80 to a check-mark style: &amp;H81 = &amp;H80 Or &amp;H1.
  ''' </summary>
  CustomCheckMarkBoxed = &H81
  DefaultCheckMarkBoxed = &H82
End Enum
Public Enum MMColorStyle
  DefaultColor
  CustomColor
  DefaultGradient
  CustomGradient
End Enum
Public Enum MMIconEffect
  None
  Shadow
  Bump
  Etched
  Flat
  RaisedInner
  RaisedOuter
  Sunken
  SunkenInner
  SunkenOuter
End Enum
Friend Enum WarningScreens
  Palette = &H44
  Raft1 = &H55
  Raft2 = &H3F
  Walkthru = &H1F
  Bracelet = &H24
  CaveExit = &H0
End Enum
