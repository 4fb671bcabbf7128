''' <summary>
''' Win32 imports that pass handles and addresses as 32-bit Integers. They locate a window by class
''' or title, get its process id, open that process, read and write its memory, and open files
''' through the shell.
''' </summary>
Module modDeclarations

	' these are for reading the memory of the process we create 
	' (lpClassName as a plain C string, so that Nothing, "any class", also reaches the call under Mono)
	Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
	Public Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hWnd As Integer, ByRef lpdwProcessId As Integer) As Integer
	Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
	Public Declare Function WriteProcessMemory Lib "kernel32" (ByVal hProcess As Integer, ByVal lpBaseAddress As Integer, ByRef lpBuffer As Byte, ByVal nSize As Integer, ByRef lpNumberOfBytesWritten As Integer) As Short
	''' <summary>
	''' The buffer is a single Short passed by reference, so one call can receive at most two bytes.
	''' </summary>
	Public Declare Function ReadProcessMemory Lib "kernel32" (ByVal hProcess As Integer, ByVal lpBaseAddress As Integer, ByRef lpBuffer As Short, ByVal nSize As Integer, ByRef lpNumberOfBytesWritten As Integer) As Short
	''' <summary>
	''' Handles returned by OpenProcess are released through this call.
	''' </summary>
	Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
	''' <summary>
	''' ShellExecute returns a value above 32 on success; SE_ERR_NOASSOC (31) means no program is
	''' associated with the file.
	''' </summary>
	Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	Public Const SW_SHOWNORMAL As Integer = 1
	Public Const SE_ERR_NOASSOC As Integer = 31
End Module
