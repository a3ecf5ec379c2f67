''' <summary>
''' Shares one objects instance, used here for the save button.
''' </summary>
Public Module Globals
    Public ObjManager As New objects
End Module
