Imports System.Runtime.InteropServices

''' <summary>
''' Shared user32 window functions, declared for direct calls, with no instances and no subclassing.
''' </summary>
Public NotInheritable Class Win32Helper

	''' <summary>
	''' With SetLastError set, a False result's cause can be read through Marshal.GetLastWin32Error.
	''' </summary>
	<DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="SetForegroundWindow", CallingConvention:=CallingConvention.StdCall)> _
	Public Shared Function SetForegroundWindow(ByVal handle As IntPtr) As Boolean
	End Function
	''' <summary>
	''' nCmd is passed straight through as the show command.
	''' </summary>
	<DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="ShowWindow", CallingConvention:=CallingConvention.StdCall)> _
	Public Shared Function ShowWindow(ByVal handle As IntPtr, ByVal nCmd As Integer) As Boolean
	End Function

End Class
