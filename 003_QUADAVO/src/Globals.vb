' Shares one objects instance, used by dialogs to refresh the save button.
Imports BEST_LIB

Public Module Globals
    Public ObjManager As New objects
End Module
