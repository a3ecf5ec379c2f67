''' <summary>
''' Module holding a single private integer constant set to zero.
''' </summary>
Public Module Validator
    Const zeroDB As Integer = 0
End Module
