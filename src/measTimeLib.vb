' Declares the Windows high-resolution counter functions and checks the counter frequency.
Imports Microsoft.VisualBasic
Module measTimeLib
		
	Declare Function QueryPerformanceCounter Lib "Kernel32" (ByRef X As Int64) As Short
	
	Declare Function QueryPerformanceFrequency Lib "Kernel32" (ByRef X As Int64) As Short
	
	''' <summary>
	''' Returns 0 with curFreq filled when the query succeeds, and 1 otherwise.
	''' </summary>
	Public Function checkPerformanceCounter(ByRef curFreq As Int64) As Short
		If QueryPerformanceFrequency(curFreq) = 0 Then
			checkPerformanceCounter = 1
		Else
			checkPerformanceCounter = 0
		End If
	End Function
End Module
