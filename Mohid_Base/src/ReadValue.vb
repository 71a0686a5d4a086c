''' <summary>A label and a box holding one number.</summary>
Public Class ReadValue
    Inherits UserControl

    Private Caption As New Label With {.Dock = DockStyle.Left, .Width = 90}
    Private Box As New TextBox With {.Dock = DockStyle.Fill, .Text = "0"}

    Public Sub New()
        ' The box is added before the Left label, so the label is docked first and the box fills
        ' the rest.
        Controls.Add(Box)
        Controls.Add(Caption)
    End Sub

    Public Property LabelText() As String
        Get
            Return Caption.Text
        End Get
        Set(ByVal Value As String)
            Caption.Text = Value
        End Set
    End Property

    Public Property Value() As Single
        Get
            ' Accepts a point or this culture's decimal separator. Text that is not a number makes
            ' Double.Parse throw.
            Return CSng(ParseNumber(Box.Text))
        End Get
        Set(ByVal NewValue As Single)
            ' Written with a point so that it reads back in any culture.
            Box.Text = NewValue.ToString(Globalization.CultureInfo.InvariantCulture)
        End Set
    End Property

End Class
