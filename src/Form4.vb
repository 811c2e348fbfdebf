''' <summary>
''' Declares a public class with no members written in this body.
''' </summary>
Public Class Form4

End Class
