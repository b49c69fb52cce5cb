Module modFileOps
''' <summary>
''' Callers compare the returned text with "--&gt; OK!" exactly. Each miss adds one to
''' gintErrorCount, which is a Short, so the 32768th miss overflows.
''' </summary>
Public Function CheckIfExists(ByRef strPath As String) As String

    '//--Check to see if File Exists before trying to do File Operations
    If System.IO.File.Exists(strPath) = False Then
        CheckIfExists = "--> ERROR:  Missing File!!!"
        gintErrorCount = gintErrorCount + 1
    Else
        CheckIfExists = "--> OK!"
    End If

End Function

Public Function CheckReadOnly(ByRef strPath As String) As Object

	' Setting Normal clears every attribute, not only read-only; a missing file is skipped.
	If System.IO.File.Exists(strPath) = True Then
		'UPGRADE_TODO: The 'FileAttributes' constant is new in VB.NET and has no VB6 equivalent. Click for more: 'ms-help://MS.VSCC.v70/dv_commoner/local/redirect.htm?keyword="55B59875-CE99-4E96-A952-9EC8ACFFAC0F"'
		'UPGRADE_TODO: System.IO.File property System.IO.File.Attributes can't be set via an assignment operation. Click for more: 'ms-help://MS.VSCC.v70/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		System.IO.File.SetAttributes((strPath), System.IO.FileAttributes.Normal)
	End If
	
End Function

Public Function MoveFolders(ByRef strSource As String, ByRef strDestination As String) As Object

	System.IO.Directory.Move(strSource, strDestination)

End Function


Public Function MoveFile(ByRef strSource As String, ByRef strDestination As String) As Object

    '//--Delte any existing stuff in the destination,  Delete() Checks for Read only!
	DeleteFile(strDestination)
	' File.Move throws when the destination exists, hence the delete first.
	System.IO.File.Move(strSource, strDestination)

End Function

Public Function CopyFile(ByRef strSource As String, ByRef strDestination As String, ByVal blnOverwrite As String) As Object

    ' blnOverwrite is text; CBool accepts "True", "False" or a number and throws on anything else.
    System.IO.File.Copy(strSource, strDestination, CBool(blnOverwrite))

End Function

Public Function DeleteFile(ByRef strSource As String) As Object

    '//--Its already setup to delete only if its there...
    CheckReadOnly(strSource)
    ' Read-only is cleared first because File.Delete refuses read-only files; a missing file is
    ' not an error.
    System.IO.File.Delete(strSource)


End Function

Public Function ReadFile(ByRef strPath As String) As String
    
	Dim stream As System.IO.Stream = System.IO.File.OpenRead(strPath)
    ' Uses the system ANSI code page with no byte-order-mark detection, matching WriteFile, so
    ' text round-trips in that code page.
    Dim streamReader As New System.IO.StreamReader(stream, System.Text.Encoding.Default, False)

    ReadFile = streamReader.ReadToEnd()

    streamReader.DiscardBufferedData()
    streamReader.Close()

End Function

Public Function WriteFile(ByRef strPath As String, ByRef strWrite As String) As Object

    On Error GoTo SaveError

    '//--Make sure File is not ReadOnly
    CheckReadOnly(strPath)

    ' False truncates an existing file instead of appending.
    Dim writer As New System.IO.StreamWriter(strPath, False, System.Text.Encoding.Default)

    writer.Write(strWrite)
    writer.Flush()
    writer.Close()

    Exit Function

SaveError:

    MsgBox("Can't write to File " & strPath & "!!!  This File is Corrupted or Missing!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)

End Function

Public Function FolderCreation(ByRef strPath As String) As Object

	System.IO.Directory.CreateDirectory(strPath)

End Function

Public Function UpgradeBCMI() As Object

    ' Only .py files move, so the non-recursive Delete below needs the folder to hold nothing
    ' else. Ships and AutoLoad must already exist, and File.Move fails on an existing name.
    For Each strFile As String In System.IO.Directory.GetFiles(gstrGamePath + "\scripts\Plugins\Custom", "*.py")
        System.IO.File.Move(strFile, gstrGamePath + "\scripts\Custom\Ships\" + System.IO.Path.GetFileName(strFile))
    Next
    System.IO.Directory.Delete(gstrGamePath + "\scripts\Plugins\Custom")
    ' Custom.py was moved along with the other files and is not kept in Ships.
    System.IO.File.Delete(gstrGamePath + "\scripts\Custom\Ships\Custom.py")
    For Each strFile As String In System.IO.Directory.GetFiles(gstrGamePath + "\scripts\Plugins", "*.py")
        System.IO.File.Move(strFile, gstrGamePath + "\scripts\Custom\AutoLoad\" + System.IO.Path.GetFileName(strFile))
    Next
    System.IO.Directory.Delete(gstrGamePath + "\scripts\Plugins")
    MsgBox("BCMI  has upgraded your files!")

End Function
End Module
