Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Module modTGL
	
	''' <summary>
	''' Adds the ship's name, description and quick-battle entries from its own TGL to the game
	''' tables, or removes them when the name is already in Ships.TGL.
	''' </summary>
	Public Function AddShipTGL(ByRef strTGLPath As String, ByRef strOperation As String) As Boolean
		Dim TGL As TGLLib.TGLFile
		Dim shipTGL As TGLLib.TGLFile ' tgl file object
		Dim quickBattleTGL As TGLLib.TGLFile ' tgl file object
		Dim Strings As TGLLib.TGLString ' string in the file
		
		Dim strTGLName As String
		
		Dim strBCDir As String
		
		TGL = New TGLLib.TGLFile
		
		'UPGRADE_NOTE: Object shipTGL may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		shipTGL = New TGLLib.TGLFile
		'UPGRADE_NOTE: Object quickBattleTGL may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		quickBattleTGL = New TGLLib.TGLFile
		
		' Any failure from here on, including a lookup that finds no entry, ends in the
		' invalid-file message.
		On Error GoTo MsgError
		
		TGL.Filename = strTGLPath
		TGL.Load()
		
		' The file name after the last backslash, e.g. "C:\BC\ShipTGLs\Foo.TGL" gives "Foo.TGL".
		strTGLName = VB.Right(strTGLPath, Len(strTGLPath) - InStrRev(strTGLPath, "\"))
		
		' Dropping "\ShipTGLs\Foo.TGL" leaves the game folder, "C:\BC".
		strBCDir = Replace(strTGLPath, "\ShipTGLs\" & strTGLName, "")
		
		' Without data\TGL\Ships.TGL the folder is not treated as the game folder, and nothing is
		' changed.
		gblnIsBCFolder = System.IO.File.Exists(strBCDir & "\data\TGL\Ships.TGL")
		If gblnIsBCFolder = False Then
			Exit Function
		End If
		
		shipTGL.Filename = strBCDir & "\data\TGL\Ships.TGL"
		shipTGL.Load()
		
		quickBattleTGL.Filename = strBCDir & "\data\TGL\QuickBattle\QuickBattle.TGL"
		quickBattleTGL.Load()
		
		strTGLName = Replace(strTGLName, ".TGL", "")
		
		Strings = TGL.Strings.Lookup(strTGLName)
		
		' An existing entry means removal whatever strOperation says; Delete with nothing to
		' remove returns False.
		If shipTGL.Strings.Lookup(Strings.Name) Is Nothing Then
			
			If strOperation = "Delete" Then
				Exit Function
			End If
			
			Strings = TGL.Strings.Lookup(strTGLName)
			
			shipTGL.Strings.Add(Strings.Name, Strings.Data, Strings.MediaFilename)
			
			Strings = TGL.Strings.Lookup(strTGLName & " Description")
			
			shipTGL.Strings.Add(Strings.Name, Strings.Data, Strings.MediaFilename)
			
			' Ships.TGL is saved only once the quick-battle entry is found, so a failure leaves both
			' tables unchanged.
			Strings = TGL.Strings.Lookup("QB" & strTGLName)
			
			' Mid from 3 drops the "QB" prefix, so "QBFoo" is stored as "Foo".
			quickBattleTGL.Strings.Add(Mid(Strings.Name, 3), Strings.Data, Strings.MediaFilename)
			
			shipTGL.Update(shipTGL.Filename)
			quickBattleTGL.Update(quickBattleTGL.Filename)
		Else
			Strings = TGL.Strings.Lookup(strTGLName)
			shipTGL.Strings.Remove((Strings.Name))
			Strings = TGL.Strings.Lookup(strTGLName & " Description")
			shipTGL.Strings.Remove((Strings.Name))
			Strings = TGL.Strings.Lookup("QB" & strTGLName)
			
			quickBattleTGL.Strings.Remove((Mid(Strings.Name, 3)))
			shipTGL.Update(shipTGL.Filename)
			quickBattleTGL.Update(quickBattleTGL.Filename)
			AddShipTGL = True
			
		End If
		
		'UPGRADE_NOTE: Object shipTGL may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		shipTGL = Nothing
		'UPGRADE_NOTE: Object quickBattleTGL may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		quickBattleTGL = Nothing
		'UPGRADE_NOTE: Object TGL may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		TGL = Nothing
		
		Exit Function
		
MsgError: 
		TGLError(strTGLName)
		
	End Function
	
	Function TGLError(ByRef strName As String) As Object
		MsgBox("Your " & strName & " file is not Valid with BCMI .NET, Please make a new one!", MsgBoxStyle.Critical)
	End Function
End Module
