' Defines one integer constant, zero, private to this module by default.
Imports System.Math

Public Module Validator

   '-----------------------------------------------
   ' CONSTANTS
   '-----------------------------------------------

   Const zeroDB As Integer = 0

End Module
