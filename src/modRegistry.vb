' Registers the .BCMod and .UnBCMod file types under HKEY_CLASSES_ROOT so that Explorer verbs
' start the installer executable with the chosen file, and reads single registry values for the
' rest of the program. CreateFileType writes each extension key, pointing to a ProgID key, and
' then that ProgID's verbs; RegValue opens one key read-only and reports failures through a ByRef
' string rather than an exception.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Module modRegistry
	
	'*-----------------------------------------------------------------------------*
	'| Build Registry Files and Icons                                              |
	'*-----------------------------------------------------------------------------*
	Function CreateFileType()
		
		'--|========================================================================
		'--| Registry keys and values for extension
		'--|========================================================================
		
		With Registry.ClassesRoot.CreateSubKey(".UnBCMod")
			' The unnamed default value links the extension to the ProgID key created next.
			.SetValue("", "UnBC-Mod")
			.SetValue("Content Type", "Uninstall BC-Mod File")
			.Close()
		End With
		
		With Registry.ClassesRoot.CreateSubKey("UnBC-Mod")
			.SetValue("", "UnBC-Mod Package")
			' The icon is looked up in the application folder, so the registration stays valid
			' only while the installer stays where it was when this ran.
			.CreateSubKey("DefaultIcon").SetValue("", VB6.GetPath() & "\UnBC-Mod.ico")
			.CreateSubKey("Shell")
			.CreateSubKey("Shell\Uninstall BC-Mod")
			' Both the exe path and %L, the full long file name, are quoted so paths with spaces
			' reach the installer as one argument each.
			.CreateSubKey("Shell\Uninstall BC-Mod\Command").SetValue("", Chr(34) & VB6.GetPath() & "\BC-Mod Installer.exe" & Chr(34) & " " & Chr(34) & "%L" & Chr(34))
			.Close()
		End With
		
		With Registry.ClassesRoot.CreateSubKey(".BCMod")
			.SetValue("", "BC-Mod")
			.SetValue("Content Type", "BC-Mod File")
			.Close()
		End With
		
		With Registry.ClassesRoot.CreateSubKey("BC-Mod")
			.SetValue("", "BC-Mod Package")
			.CreateSubKey("Shell")
			.CreateSubKey("Shell\Install BC-Mod")
			.CreateSubKey("Shell\Install BC-Mod\Command").SetValue("", Chr(34) & VB6.GetPath() & "\BC-Mod Installer.exe" & Chr(34) & " " & Chr(34) & "%L" & Chr(34))
			.CreateSubKey("Shell\Open BC-Mod")
			' "%LOpen" puts "Open" directly after the path inside the quotes, so C:\a.BCMod
			' arrives as the single argument C:\a.BCModOpen.
			.CreateSubKey("Shell\Open BC-Mod\Command").SetValue("", Chr(34) & VB6.GetPath() & "\BC-Mod Installer.exe" & Chr(34) & " " & Chr(34) & "%LOpen" & Chr(34))
			' This runs after the new verbs are written and removes only the Shell\Open subtree, if
			' there is one.
			.DeleteSubKeyTree("Shell\Open", False)
			.Close()
		End With
		
	End Function
	''' <summary>
	''' Returns the value as a string, or an empty result when nothing is found; ErrInfo then holds
	''' either the exception message or a "no value" note.
	''' </summary>
	Function RegValue(ByVal Hive As Microsoft.Win32.RegistryHive, ByVal Key As String, ByVal ValueName As String, Optional ByRef ErrInfo As String = "") As String
		
		Dim [MyClass] As Microsoft.Win32.RegistryKey
		Dim MyKey As Microsoft.Win32.RegistryKey
		Dim MyValue As String
		
		Select Case Hive
			Case RegistryHive.ClassesRoot
				[MyClass] = Registry.ClassesRoot
			Case RegistryHive.CurrentConfig
				[MyClass] = Registry.CurrentConfig
			Case RegistryHive.CurrentUser
				[MyClass] = Registry.CurrentUser
			Case RegistryHive.DynData
				[MyClass] = Registry.DynData
			Case RegistryHive.LocalMachine
				[MyClass] = Registry.LocalMachine
			Case RegistryHive.PerformanceData
				[MyClass] = Registry.PerformanceData
			Case RegistryHive.Users
				[MyClass] = Registry.Users
		End Select
		
		Try
			' OpenSubKey opens the key read-only and returns Nothing for a missing key instead of
			' throwing, which is why the result is checked.
			MyKey = [MyClass].OpenSubKey(Key)
			If Not MyKey Is Nothing Then
				MyValue = MyKey.GetValue(ValueName)
			End If
			
		Catch ex As Exception
			ErrInfo = ex.Message
			
		Finally
			' A missing key and a missing value both end here; for example, a missing key leaves
			' MyValue Nothing, which equals "" in VB, so ErrInfo gets the note.
			If ErrInfo = "" And MyValue = "" Then ErrInfo = "No value found for requested registry key"
			If Not MyKey Is Nothing Then MyKey.Close()
		End Try
		
		RegValue = MyValue
		
	End Function
	
End Module
