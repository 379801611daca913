' Declares two public string variables, XDRV and XDRVT, shared across the program.
Option Strict Off
Option Explicit On
Module ModSONDAGEM
	Public XDRV As String
	Public XDRVT As String
End Module
