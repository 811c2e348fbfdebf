''' <summary>
''' Declares a class that can be reached only from within its own assembly and has no members
''' written here.
''' </summary>
Friend Class Form3
End Class
