' Gives callers write-only access to the button and temperature-scale text that the form stores in
' its own fields.
Partial Public Class GraphDisplayDesign
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property GraphButton() As iButton
        Set(ByVal Value As iButton)
            ' Me. points at the form's member named iButton, not the type of the same name.
            Me.iButton = Value
        End Set
    End Property

    Public WriteOnly Property TemperatureScale() As String
        Set(ByVal Value As String)
            TempScale = Value
        End Set
    End Property
End Class
