' Holds two public variables that any code in the program can read or change.
Option Strict On
Option Explicit On 
Imports Microsoft.Office.Interop

Module modGlobals
    Public gbTriggered10AU As Boolean
    Public i2020Col As Short
End Module
