''' <summary>
''' Declares StartPage with no members or behaviour of its own.
''' </summary>
Class StartPage

End Class
