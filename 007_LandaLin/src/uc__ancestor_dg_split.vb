''' <summary>
''' Declares a class that adds no members or behaviour of its own here.
''' </summary>
Public Class uc__ancestor_dg_split

End Class
