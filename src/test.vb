''' <summary>
''' Declares a public class with no members or behavior of its own.
''' </summary>
Public Class test

End Class
