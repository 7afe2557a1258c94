''' <summary>
''' Declares no members; it adds nothing beyond what Object provides.
''' </summary>
Public Class MainIconList
End Class   'MainIconList
