Partial Public Class RegistryTweakSet
    Inherits RegistryHelper
    Implements ITweakProvider

    Private Class CompactFormat
        Inherits TweakBase

        Protected Overrides ReadOnly Property BinaryValue As Byte()
            Get
                Return New Byte() {144, 18, 1, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property FirstFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property SecondFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property ThirdFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property FourthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property FifthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property SixthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property SeventhFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property KeyState As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property Name As String
            Get
                Return Module1.Decode("", 5)
            End Get
        End Property

        Public Overrides ReadOnly Property Description As String
            Get
                Return Nothing
            End Get
        End Property

    End Class

    Private Class StandardFormat
        Inherits TweakBase

        Protected Overrides ReadOnly Property BinaryValue As Byte()
            Get
                Return New Byte() {144, 18, 1, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property FirstFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property SecondFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ThirdFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FourthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property FifthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property SixthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property SeventhFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property KeyState As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property Name As String
            Get
                Return Module1.Decode("", 10)
            End Get
        End Property

        Public Overrides ReadOnly Property Description As String
            Get
                Return Nothing
            End Get
        End Property

    End Class

    Private Class ExtendedFormat
        Inherits TweakBase

        Protected Overrides ReadOnly Property BinaryValue As Byte()
            Get
                Return New Byte() {144, 18, 3, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property FirstFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property SecondFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ThirdFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FourthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property FifthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property SixthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property SeventhFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property KeyState As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property Name As String
            Get
                Return Module1.Decode("", 9)
            End Get
        End Property

        Public Overrides ReadOnly Property Description As String
            Get
                Return Nothing
            End Get
        End Property

    End Class

    Private Class WideFormat
        Inherits TweakBase

        Protected Overrides ReadOnly Property BinaryValue As Byte()
            Get
                Return New Byte() {144, 50, 7, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property FirstFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property SecondFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ThirdFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FourthFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FifthFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property SixthFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property SeventhFlag As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides ReadOnly Property KeyState As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property Name As String
            Get
                Return Module1.Decode("", 9)
            End Get
        End Property

        Public Overrides ReadOnly Property Description As String
            Get
                Return Nothing
            End Get
        End Property

    End Class

    Private Class FullFormat
        Inherits TweakBase

        Protected Overrides ReadOnly Property BinaryValue As Byte()
            Get
                Return New Byte() {144, 62, 7, 128, 16, 0, 0, 0}
            End Get
        End Property

        Protected Overrides ReadOnly Property FirstFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property SecondFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property ThirdFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FourthFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property FifthFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property SixthFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property SeventhFlag As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property KeyState As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property Name As String
            Get
                Return Module1.Decode("", 10)
            End Get
        End Property

        Public Overrides ReadOnly Property Description As String
            Get
                Return Nothing
            End Get
        End Property

    End Class

End Class
