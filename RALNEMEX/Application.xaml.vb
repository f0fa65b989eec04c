''' <summary>
''' Declares the application class with no members, so it adds no behavior of its own.
''' </summary>
Class Application

End Class
