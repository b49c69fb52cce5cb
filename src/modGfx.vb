' Gives the installer's image labels their startup pictures and swaps them between normal and
' hover pictures as the pointer moves over them, for the main menu, packager, options and
' yes/no-to-all forms. Each form has an Off/On pair that picks the label by its control name: On
' plays a hover beep and loads the "_Over" picture, and Off loads the normal one. The Load
' routines set those same normal pictures when the form is set up, so Off always returns a label
' to its startup look. Every picture is read from the Gfx folder under the application path, and
' every routine swallows errors so a missing file never stops the UI.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Module modGfx
    '*-----------------------------------------------------------------------------*
    '| Buttons On                                                                  |
    '*-----------------------------------------------------------------------------*
    Function frmMainMenu_ButtonOff(ByVal strButton As String)

        ' With Resume Next, a failed Image.FromFile (for example a missing png) just skips that
        ' statement: the label keeps its previous picture, the ForeColor line still runs, and no
        ' error reaches the caller.
        On Error Resume Next

        ' The name must match exactly, since Select Case compares strings as binary by default;
        ' "lblinstall" or an unknown name matches no Case and nothing changes.
        Select Case strButton

            Case "lblInstall"
                ' ButtonMenu.png is the same file LoadMainGfx assigns to this label, so leaving
                ' the button restores its startup picture.
                frmMainMenu.DefInstance.lblInstall.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
                frmMainMenu.DefInstance.lblInstall.ForeColor = Color.Black
            Case "lblOptions"
                frmMainMenu.DefInstance.lblOptions.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
                frmMainMenu.DefInstance.lblOptions.ForeColor = Color.Black
            Case "lblHelp"
                frmMainMenu.DefInstance.lblHelp.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
                frmMainMenu.DefInstance.lblHelp.ForeColor = Color.Black
            Case "lblExit"
                ' Exit and minimize are picture-only buttons, so only the image is swapped and
                ' ForeColor is left as it is.
                frmMainMenu.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\Close.png")
            Case "lblMinimize"
                frmMainMenu.DefInstance.lblMinimize.Image = Image.FromFile(VB6.GetPath() & "\Gfx\Minimize.png")

        End Select

    End Function
    ''' <summary>
    ''' Hover counterpart of frmMainMenu_ButtonOff; each Case loads the "_Over" variant of the file
    ''' that Off uses for the same label.
    ''' </summary>
    Function frmMainMenu_ButtonOn(ByVal strButton As String)

        On Error Resume Next

        ' Played asynchronously, so the hover does not wait for the sound. It runs before the
        ' Select, so it also sounds for a name that no Case handles.
        PlaySound(VB6.GetPath() & "\Sfx\OverBeep.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)

        Select Case strButton

            Case "lblInstall"
                frmMainMenu.DefInstance.lblInstall.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu_Over.png")
                ' FromOle reads &H808080 as BGR bytes; each byte is &H80, so R = G = B = 128, a
                ' mid gray, where the blue buttons on other forms turn white instead.
                frmMainMenu.DefInstance.lblInstall.ForeColor = ColorTranslator.FromOle(&H808080)
            Case "lblOptions"
                frmMainMenu.DefInstance.lblOptions.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu_Over.png")
                frmMainMenu.DefInstance.lblOptions.ForeColor = ColorTranslator.FromOle(&H808080)
            Case "lblHelp"
                frmMainMenu.DefInstance.lblHelp.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu_Over.png")
                frmMainMenu.DefInstance.lblHelp.ForeColor = ColorTranslator.FromOle(&H808080)
            Case "lblExit"
                frmMainMenu.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\Close_Over.png")
            Case "lblMinimize"
                frmMainMenu.DefInstance.lblMinimize.Image = Image.FromFile(VB6.GetPath() & "\Gfx\Minimize_Over.png")

        End Select

    End Function

    'Buttons frmPackager
    '*-----------------------------------------------------------------------------*
    '| Buttons On                                                                  |
    '*-----------------------------------------------------------------------------*
    Function frmPackager_ButtonOff(ByVal strButton As String)

        On Error Resume Next

        Select Case strButton

            Case "lblOpen"
                frmPackager.DefInstance.lblOpen.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")
                frmPackager.DefInstance.lblOpen.ForeColor = Color.Black
            Case "lblInstall"
                frmPackager.DefInstance.lblInstall.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")
                frmPackager.DefInstance.lblInstall.ForeColor = Color.Black
            Case "lblExit"
                frmPackager.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")
                frmPackager.DefInstance.lblExit.ForeColor = Color.Black

        End Select

    End Function
    ''' <summary>
    ''' Uses the same hover sound and error handling as the main menu version, but the three
    ''' packager buttons all share the blue button picture.
    ''' </summary>
    Function frmPackager_ButtonOn(ByVal strButton As String)

        On Error Resume Next

        ' SND_NOSTOP makes PlaySound give up if a sound is already playing, so sweeping quickly
        ' across several buttons can skip beeps instead of cutting the current one short.
        PlaySound(VB6.GetPath() & "\Sfx\OverBeep.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)

        Select Case strButton

            Case "lblOpen"
                frmPackager.DefInstance.lblOpen.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue_Over.png")
                ' Blue buttons show white text on hover and black text when Off restores them.
                frmPackager.DefInstance.lblOpen.ForeColor = Color.White
            Case "lblInstall"
                frmPackager.DefInstance.lblInstall.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue_Over.png")
                frmPackager.DefInstance.lblInstall.ForeColor = Color.White
            Case "lblExit"
                frmPackager.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue_Over.png")
                frmPackager.DefInstance.lblExit.ForeColor = Color.White

        End Select

    End Function

    'Buttons frmOptions
    '*-----------------------------------------------------------------------------*
    '| Buttons On                                                                  |
    '*-----------------------------------------------------------------------------*
    Function frmOptions_ButtonOff(ByVal strButton As String)

        On Error Resume Next

        Select Case strButton

            Case "lblSave"
                frmOptions.DefInstance.lblSave.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")
                frmOptions.DefInstance.lblSave.ForeColor = Color.Black
            Case "lblExit"
                frmOptions.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")
                frmOptions.DefInstance.lblExit.ForeColor = Color.Black
            Case "lblLeft"
                ' The arrow labels carry no text, so only the image toggles, using ArrowL/ArrowR
                ' and their "_Over" files.
                frmOptions.DefInstance.lblLeft.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ArrowL.png")
            Case "lblRight"
                frmOptions.DefInstance.lblRight.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ArrowR.png")

        End Select

    End Function
    ''' <summary>
    ''' The hover picture names mirror those in frmOptions_ButtonOff case by case, so any picture
    ''' added to one routine needs a matching entry in the other.
    ''' </summary>
    Function frmOptions_ButtonOn(ByVal strButton As String)

        On Error Resume Next

        PlaySound(VB6.GetPath() & "\Sfx\OverBeep.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)

        Select Case strButton

            Case "lblSave"
                frmOptions.DefInstance.lblSave.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue_Over.png")
                frmOptions.DefInstance.lblSave.ForeColor = Color.White
            Case "lblExit"
                frmOptions.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue_Over.png")
                frmOptions.DefInstance.lblExit.ForeColor = Color.White
            Case "lblLeft"
                frmOptions.DefInstance.lblLeft.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ArrowL_Over.png")
            Case "lblRight"
                frmOptions.DefInstance.lblRight.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ArrowR_Over.png")

        End Select

    End Function

    'Buttons dlgYesNoAll
    '*-----------------------------------------------------------------------------*
    '| Buttons On                                                                  |
    '*-----------------------------------------------------------------------------*
    Function dlgYesNoAll_ButtonOff(ByVal strButton As String)

        On Error Resume Next

        Select Case strButton

            Case "lblYesToAll"
                ' The two "to all" buttons use the tab-shaped picture and Yes/No use the menu
                ' picture, which is why their hover colors differ below.
                dlgYesNoAll.DefInstance.lblYesToAll.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonTab.png")
                dlgYesNoAll.DefInstance.lblYesToAll.ForeColor = Color.Black
            Case "lblYes"
                dlgYesNoAll.DefInstance.lblYes.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
                dlgYesNoAll.DefInstance.lblYes.ForeColor = Color.Black
            Case "lblNo"
                dlgYesNoAll.DefInstance.lblNo.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
                dlgYesNoAll.DefInstance.lblNo.ForeColor = Color.Black
            Case "lblNoToAll"
                dlgYesNoAll.DefInstance.lblNoToAll.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonTab.png")
                dlgYesNoAll.DefInstance.lblNoToAll.ForeColor = Color.Black

        End Select

    End Function
    Function dlgYesNoAll_ButtonOn(ByVal strButton As String)

        On Error Resume Next

        PlaySound(VB6.GetPath() & "\Sfx\OverBeep.wav", 0, SND_FILENAME Or SND_NOSTOP Or SND_ASYNC)

        Select Case strButton

            Case "lblYesToAll"
                dlgYesNoAll.DefInstance.lblYesToAll.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonTab_Over.png")
                dlgYesNoAll.DefInstance.lblYesToAll.ForeColor = Color.White
            Case "lblYes"
                dlgYesNoAll.DefInstance.lblYes.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu_Over.png")
                ' Yes and No take the same mid gray hover text as the main menu buttons, while the
                ' tab-shaped pair at 188 and 197 turn white.
                dlgYesNoAll.DefInstance.lblYes.ForeColor = ColorTranslator.FromOle(&H808080)
            Case "lblNo"
                dlgYesNoAll.DefInstance.lblNo.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu_Over.png")
                dlgYesNoAll.DefInstance.lblNo.ForeColor = ColorTranslator.FromOle(&H808080)
            Case "lblNoToAll"
                dlgYesNoAll.DefInstance.lblNoToAll.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonTab_Over.png")
                dlgYesNoAll.DefInstance.lblNoToAll.ForeColor = Color.White

        End Select

    End Function

    'Load Graphics
    Function LoadMainGfx()

        ' Each assignment stands alone under Resume Next: if one file is missing, that control
        ' keeps whatever picture it had, and the rest still load.
        On Error Resume Next

        frmMainMenu.DefInstance.lblInstall.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
        frmMainMenu.DefInstance.lblOptions.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
        frmMainMenu.DefInstance.lblHelp.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
        frmMainMenu.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\Close.png")
        frmMainMenu.DefInstance.lblMinimize.Image = Image.FromFile(VB6.GetPath() & "\Gfx\Minimize.png")
        ' The form background is loaded here as well; none of the hover routines touch it.
        frmMainMenu.DefInstance.BackgroundImage = Image.FromFile(VB6.GetPath() & "\Gfx\LCARS.png")
        ' LongLabel.png is a shared strip that is also used for status, progress and title
        ' backgrounds in the other loaders.
        frmMainMenu.DefInstance.imgOnline.Image = Image.FromFile(VB6.GetPath() & "\Gfx\LongLabel.png")

    End Function
    Function LoadOptionsGfx()

        On Error Resume Next

        ' A Short index is enough for these loops, whose bounds never exceed 2.
        Dim i As Short

        'Boxen
        For i = 0 To 1
            ' The loop runs for indices 0 and 1, so each pass gives one box in the control arrays
            ' both its left and its right border picture.
            frmOptions.DefInstance.imgBoxL.Item(i).Image = Image.FromFile(VB6.GetPath() & "\Gfx\BorderLeft.png")
            frmOptions.DefInstance.imgBoxR.Item(i).Image = Image.FromFile(VB6.GetPath() & "\Gfx\BorderRight.png")
        Next i

        'Buttons
        frmOptions.DefInstance.lblSave.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")
        frmOptions.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")

        'Tabs
        For i = 0 To 2
            ' Runs 0 To 2, one TabBorder.png for each of the three entries in the imgBorder array.
            frmOptions.DefInstance.imgBorder.Item(i).Image = Image.FromFile(VB6.GetPath() & "\Gfx\TabBorder.png")
        Next i


        'Infobox Border
        frmOptions.DefInstance.imgCommandBorder.Image = Image.FromFile(VB6.GetPath() & "\Gfx\Commands.png")

        'Status
        frmOptions.DefInstance.imgLongLabel.Image = Image.FromFile(VB6.GetPath() & "\Gfx\LongLabel.png")

        'Progress Background
        frmOptions.DefInstance.imgTransparency.Image = Image.FromFile(VB6.GetPath() & "\Gfx\LongLabel.png")

        'Arrow Buttons
        frmOptions.DefInstance.lblLeft.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ArrowL.png")
        ' These starting arrow images are the same files frmOptions_ButtonOff restores, so hover
        ' toggling starts from a consistent state.
        frmOptions.DefInstance.lblRight.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ArrowR.png")

    End Function
    ''' <summary>
    ''' Sets up the packager form in the same way LoadOptionsGfx sets up the options form, with
    ''' extra control arrays for command borders and long labels.
    ''' </summary>
    Function LoadPackagerGfx()

        On Error Resume Next

        Dim i As Short

        'Boxen
        For i = 0 To 1
            frmPackager.DefInstance.imgBoxL.Item(i).Image = Image.FromFile(VB6.GetPath() & "\Gfx\BorderLeft.png")
            frmPackager.DefInstance.imgBoxR.Item(i).Image = Image.FromFile(VB6.GetPath() & "\Gfx\BorderRight.png")
        Next i

        'Buttons
        frmPackager.DefInstance.lblOpen.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")
        frmPackager.DefInstance.lblInstall.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")
        frmPackager.DefInstance.lblExit.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonBlue.png")

        'Command Box Border
        For i = 0 To 1
            ' Both command border boxes, indices 0 and 1, get the same Commands.png frame.
            frmPackager.DefInstance.imgCommandBorder.Item(i).Image = Image.FromFile(VB6.GetPath() & "\Gfx\Commands.png")
        Next i

        'Long Labels
        For i = 0 To 1
            ' Indices 0 and 1 of imgLongLabel share LongLabel.png, the same strip used for the
            ' progress and status backgrounds below.
            frmPackager.DefInstance.imgLongLabel.Item(i).Image = Image.FromFile(VB6.GetPath() & "\Gfx\LongLabel.png")
        Next i

        'Progress Background
        frmPackager.DefInstance.imgProgress.Image = Image.FromFile(VB6.GetPath() & "\Gfx\LongLabel.png")

        'Labels
        frmPackager.DefInstance.imgLabel.Item(0).Image = Image.FromFile(VB6.GetPath() & "\Gfx\LabelBlue.png")
        ' lblPercent shares LabelBlue.png with imgLabel(0); only index 0 of imgLabel is set here.
        frmPackager.DefInstance.lblPercent.Image = Image.FromFile(VB6.GetPath() & "\Gfx\LabelBlue.png")

        'Status
        frmPackager.DefInstance.imgStatus.Image = Image.FromFile(VB6.GetPath() & "\Gfx\LongLabel.png")

    End Function
    ''' <summary>
    ''' Sets the dialog's title strip and the four buttons' normal pictures, matching what
    ''' dlgYesNoAll_ButtonOff restores.
    ''' </summary>
    Function LoadYesNoAllGfx()

        On Error Resume Next

        'Picturebox Image
        dlgYesNoAll.DefInstance.imgTitle.Image = Image.FromFile(VB6.GetPath() & "\Gfx\LongLabel.png")

        'Buttons @ Start
        dlgYesNoAll.DefInstance.lblNo.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
        dlgYesNoAll.DefInstance.lblYes.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonMenu.png")
        dlgYesNoAll.DefInstance.lblNoToAll.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonTab.png")
        ' The "to all" pair starts with ButtonTab.png and Yes/No with ButtonMenu.png, the same
        ' split the hover routines keep.
        dlgYesNoAll.DefInstance.lblYesToAll.Image = Image.FromFile(VB6.GetPath() & "\Gfx\ButtonTab.png")

    End Function


    '*-----------------------------------------------------------------------------*
    '|                                                                             |
    '|                           E  N  D     O  F     C  O  D  E                   |
    '|                                                                             |
    '*-----------------------------------------------------------------------------*

End Module
