''' <summary>
''' Ties enemy settings to a ZeldaScreen, given at construction or assigned later through the public
''' screen field when the parameterless constructor is used.
''' </summary>
Public Class EnemyData
    Public screen As ZeldaScreen

    Public Sub New()
    End Sub

    Public Sub New(ByVal screen As ZeldaScreen)
        ' ZeldaScreen is a class, so this stores a shared reference, not a copy.
        Me.screen = screen
    End Sub

    Public Property Index() As Integer
        Get
            Return Nothing
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    Public Property IsComplexType() As Boolean
        Get
            Return Nothing
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property EnterFromSides() As Boolean
        Get
            Return Nothing
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property


End Class
