''' <summary>
''' Holds a screen's single public integer offset, settable without any range check.
''' </summary>
Public Class ZeldaScreen
    Public offset As Integer
End Class
