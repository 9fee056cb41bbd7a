''' <summary>
''' The combo palette of the layout editor: 256 slots, each holding a combo number.
''' </summary>
Public Class ComboTable
    Public Enum PredefinedComboSet
        ''' <summary>
        ''' Every combo once, ordered by its top square and then by number.
        ''' </summary>
        Categorized
        ''' <summary>
        ''' Combo n in slot n.
        ''' </summary>
        Linear
    End Enum

    Private Slots(255) As Byte

    ''' <summary>
    ''' Every slot holds combo 0.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal ComboSet As PredefinedComboSet)
        Dim Keys(255) As Integer
        For n As Integer = 0 To 255
            Slots(n) = n
            Keys(n) = Combo.ComboTable(n, 0) * 256 + n
        Next
        If ComboSet = PredefinedComboSet.Categorized Then Array.Sort(Keys, Slots)
    End Sub

    ''' <summary>
    ''' Reads the text that ToString gives, two hex digits a slot; any other text throws.
    ''' </summary>
    Public Sub New(ByVal Text As String)
        If Text.Length <> 512 Then Throw New FormatException("A combo table is 512 hex digits.")
        For n As Integer = 0 To 511
            If Not Uri.IsHexDigit(Text(n)) Then Throw New FormatException("A combo table is 512 hex digits.")
        Next
        For n As Integer = 0 To 255
            Slots(n) = Convert.ToByte(Text.Substring(n * 2, 2), 16)
        Next
    End Sub

    Default Public Property Item(ByVal Slot As Integer) As Byte
        Get
            Return Slots(Slot)
        End Get
        Set(ByVal Value As Byte)
            Slots(Slot) = Value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Dim Text As New System.Text.StringBuilder(512)
        For Each Slot As Byte In Slots
            Text.Append(Slot.ToString("X2"))
        Next
        Return Text.ToString
    End Function
End Class
