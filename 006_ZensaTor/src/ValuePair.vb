''' <summary>
''' Immutable pairing of a Date with a Double, fixed at construction and readable only through the
''' two read-only properties.
''' </summary>
Public Class ValuePair

    Private myInstant As Date
    Private myValue As Double
    Sub New(ByVal Instant As Date, ByVal Value As Double)

        myInstant = Instant
        myValue = Value

    End Sub
    ReadOnly Property Instant() As Date

        Get

            ' Assigning to the property's own name sets the value that Get returns.
            Instant = myInstant

        End Get

    End Property
    ReadOnly Property Value() As Double

        Get

            Value = myValue

        End Get

    End Property


End Class
