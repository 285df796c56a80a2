' Loads a saved custom organ layout from a .COD file the user picks, filling the form's controls
' and the shared manual, stopKnob, coupler, tremulant, Rank and stopRank arrays from named INI
' sections through read_ini, with a default text given for every entry. The console, wind,
' drawstop, coupler, tremulant, manual, label and swell-box sections are always read. Ranks, stops
' and couplers are read only when the file's PATTERN entry matches the pattern already loaded
' (patternName), so the matching pattern must be loaded first. On a match, the panels are
' repainted twice, once after the stops and again after the couplers and the active manual are
' set.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Timers
Imports System.Drawing.Drawing2D

Partial Public Class FormMain
    Inherits Form

    ''' <summary>
    ''' Runs when the "load custom organ setting" menu item is clicked. A cancelled dialog shows a
    ''' message and returns before any setting is touched. Otherwise every section is read from the
    ''' chosen path, in the order the sections appear below.
    ''' </summary>
    Public Sub Load_CustomOrgan_Setting(sender As Object, e As EventArgs) Handles Menu_Load_Custom_Organ_Setting.Click

        'Clear previous informations setting
        Dim file As String = String.Empty
        ' PlainText makes RTBox show the raw file text. The settings below are read again from the
        ' same path through read_ini, not parsed from the box.
        Dim loadfiletype As RichTextBoxStreamType = RichTextBoxStreamType.PlainText

        'Open the file
        OpenFileDialog1.InitialDirectory = Application.StartupPath & "\COD files"
        OpenFileDialog1.DefaultExt = "COD"
        OpenFileDialog1.FileName = "Fenverex.cod"
        OpenFileDialog1.Filter = "Custom Organ Data (*.COD)|*.COD"


        ' Only an OK result goes on to load; Cancel or closing the dialog falls into the Else
        ' branch.
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then

            file = OpenFileDialog1.FileName
            ' LoadFile raises an exception if the file cannot be read; nothing here catches it.
            RTBox.LoadFile(file, loadfiletype)

        Else

            'Abort loading if user did not know what to select (typically for Fenverex.def)
            If (French = True) Then MsgBox("Fenverex ne peux pas ouvrir ce fichier")
            ' Each language flag is tested on its own, so no message appears if none is set and
            ' several appear if more than one is set.
            If (Italian = True) Then MsgBox("Fenverex non può aprire questo file")
            If (English = True) Then MsgBox("Fenverex cannot open this file")
            ' Leaving here keeps all current settings, because nothing has been read from a file
            ' yet.
            Return

        End If

        'Lock above Button for further edition
        Button_Edit_ODF.BackColor = Color.IndianRed
        Button_Save_ODF.BackColor = Color.IndianRed

        ' section and entry are reused for every read_ini call and are reassigned before each
        ' group of reads.
        Dim section = "CONSOLE"
        Dim entry As String
        Dim default_value As String

        'Load Organ Name if available
        entry = "name"
        default_value = "NoName"
        TextBoxOrganName.Text = read_ini(file, section, entry, default_value)

        'Load maximum number of keys for this ODF
        For man = 0 To nbr_of_manuals - 1
            ' For key counts, the Pedal index defaults to 32 keys and every higher index to 49.
            ' The default sits in the shared default_value variable, so it carries into the next
            ' pass of the loop.
            If (man = Pedal) Then default_value = "32"
            If (man > Pedal) Then default_value = "49"
            ' The entry name embeds the index, so man = 2 reads "key(2)".
            entry = "key(" & man & ")"
            manual(man).numberOfKeys = read_ini(file, section, entry, default_value)

            'Load manual
            entry = manual(man).name & "_Actived"
            default_value = "N"
            ' Any case of "Y" activates the manual. A missing entry, which falls back to "N", or
            ' any other text leaves it inactive.
            manual(man).is_Actived = (read_ini(file, section, entry, default_value).ToUpper() = "Y")

            'Load Divisionals
            entry = manual(man).name & "_Divisionals"
            default_value = "10"
            Dim divisionalCount As Integer = read_ini(file, section, entry, default_value)
            ' Only the first five manuals have a divisional control.
            If man = Pedal Then NumericPedal.Value = divisionalCount
            ' NumericUpDown.Value raises ArgumentOutOfRangeException when the loaded count is
            ' outside the control's Minimum..Maximum. Manual indices that match none of these five
            ' names only have their count read, never shown.
            If man = Great Then NumericGreat.Value = divisionalCount
            If man = Swell Then NumericSwell.Value = divisionalCount
            If man = Positive Then NumericPositive.Value = divisionalCount
            If man = choir Then NumericChoir.Value = divisionalCount
        Next

        'Load screen settings
        entry = "screenH"
        default_value = "680"
        screenH = read_ini(file, section, entry, default_value)
        ' The same NumericUpDown range rule applies to the screen height and width controls, since
        ' the values go straight into them.
        NumericScreenH.Value = screenH

        entry = "screenW"
        default_value = "1016"
        screenW = read_ini(file, section, entry, default_value)
        NumericScreenw.Value = screenW

        ' Only the width is compared with its default. A file with a changed height but width 1016
        ' leaves the checkbox as it was, and this code only ever sets the box, never clears it.
        If screenW <> 1016 Then CheckBoxLockScreenSize.Checked = True

        'Load background
        entry = "bkgroundImg"
        default_value = "1"
        bkGroundStyle = read_ini(file, section, entry, default_value)
        ' Each style is applied by calling its picture-box click handler with Nothing for sender
        ' and e. Any value outside 2..6, including 0, falls back to style 1.
        Select Case bkGroundStyle
            Case 2 : PictureBoxBkGrnd2_Click(Nothing, Nothing)
            Case 3 : PictureBoxBkGrnd3_Click(Nothing, Nothing)
            Case 4 : PictureBoxBkGrnd4_Click(Nothing, Nothing)
            Case 5 : PictureBoxBkGrnd5_Click(Nothing, Nothing)
            Case 6 : PictureBoxBkGrnd6_Click(Nothing, Nothing)
            Case Else : PictureBoxBkGrnd1_Click(Nothing, Nothing)
        End Select

        'Load folder's custom image
        If bkGroundStyle = 6 Then

            ' The custom image fields are read only for style 6, and only after
            ' PictureBoxBkGrnd6_Click has already run in the Select above.
            entry = "imagePackage"
            default_value = "001154"
            customImage.required = read_ini(file, section, entry, default_value)
            entry = "imageFolder"
            ' The empty default is reused for the folder, file and name entries.
            default_value = ""
            customImage.folder = read_ini(file, section, entry, default_value)
            entry = "imageFile"
            customImage.file = read_ini(file, section, entry, default_value)
            entry = "imageName"
            customImage.name = read_ini(file, section, entry, default_value)

            'If there is a problem with the image choose another style
            Try
                ' Image.FromFile raises an exception for a missing path, an empty path or a file
                ' that is not a valid image. Any of these lands in the Catch.
                PictureBoxBkGrnd6.Image = Image.FromFile(customImage.file)
                backImgObj = PictureBoxBkGrnd6
            Catch
                If French = True Then MsgBox("Fenverex ne trouve pas votre image " & customImage.name & Chr(13) & Chr(10) & "dans le dossier " & customImage.folder)
                If Italian = True Then MsgBox("Fenverex non trova la vostra immagine " & customImage.name & Chr(13) & Chr(10) & "nella cartella " & customImage.folder)
                If English = True Then MsgBox("Fenverex does not find your image " & customImage.name & Chr(13) & Chr(10) & "in the folder " & customImage.folder)
                ' Both the stored style and the displayed background fall back to style 1, so they
                ' stay consistent after a failed image.
                bkGroundStyle = 1
                PictureBoxBkGrnd1_Click(Nothing, Nothing)
            End Try

        End If

        'Load windchest geometry
        section = "WINDS"
        ' WINDS keys take the manual index as a suffix, so manual 3 reads "volMetresCubed3",
        ' "areaMetresSquared3" and so on. The defaults are 2, 1.8, 10, 5 and 5.
        For man = 0 To nbr_of_manuals - 1
            entry = "volMetresCubed" & man.ToString()
            default_value = "2"
            manual(man).volMetresCubed = read_ini(file, section, entry, default_value)
            entry = "areaMetresSquared" & man.ToString()
            default_value = "1.8"
            manual(man).areaMetresSquared = read_ini(file, section, entry, default_value)
            ' The file key is spelled "dampingCoef" while the field is dampingCoeff. A file must
            ' use the key exactly as spelled here.
            entry = "dampingCoef" & man.ToString()
            default_value = "10"
            manual(man).dampingCoeff = read_ini(file, section, entry, default_value)
            entry = "pressureDrop" & man.ToString()
            default_value = "5"
            manual(man).pressureDrop = read_ini(file, section, entry, default_value)
            entry = "flowRateDiv" & man.ToString()
            default_value = "5"
            manual(man).flowRateDiv = read_ini(file, section, entry, default_value)
        Next

        'Load defaut style and sub-style for Drawstops
        section = "CONSOLE"
        entry = "drawstopStyle"
        default_value = "0"
        knobSelectedStyle = read_ini(file, section, entry, default_value)
        ' Styles 0 to 10 each call their handler. Any other number matches no case, so no handler
        ' runs and knobSelectedStyle keeps the unmatched value.
        Select Case knobSelectedStyle
            Case 0 : WhiteSmall(Nothing, Nothing)
            Case 1 : WhiteLarge(Nothing, Nothing)
            Case 2 : WoodSmall(Nothing, Nothing)
            Case 3 : WoodLarge(Nothing, Nothing)
            Case 4 : RectangleWhite(Nothing, Nothing)
            Case 5 : RectangleWood(Nothing, Nothing)
            Case 6 : WhiteVeryLarge(Nothing, Nothing)
            Case 7 : WoodVeryLarge(Nothing, Nothing)
            Case 8 : WhiteTab(Nothing, Nothing)
            Case 9 : RedTab(Nothing, Nothing)
            Case 10 : YellowTab(Nothing, Nothing)
        End Select

        'Load the position and type of Drawstops
        section = "STOPKNOBS"
        ' Reads one drawstop per rank index, from 0 to nbr_Of_Ranks - 1. The forced coordinates
        ' start equal to the loaded ones.
        For kn = 0 To nbr_Of_Ranks - 1
            ' default_value is reset to "0" at the top of each pass because the style read below
            ' changes it to "2". Without the reset, the next knob's missing X would default to 2.
            default_value = "0"
            entry = "SK_X" & kn.ToString()
            stopKnob(kn).x = read_ini(file, section, entry, default_value)
            stopKnob(kn).forcedX = stopKnob(kn).x
            entry = "SK_Y" & kn.ToString()
            stopKnob(kn).y = read_ini(file, section, entry, default_value)
            stopKnob(kn).forcedY = stopKnob(kn).y
            entry = "SK_Style" & kn.ToString()
            default_value = "2"
            stopKnob(kn).controlStyleID = read_ini(file, section, entry, default_value)
        Next

        'Load the position and type of Couplers
        section = "COUPLERKNOBS"
        ' Couplers follow the same X/Y/Style layout with "CK_" keys, for nbr_of_couplers entries.
        ' Here too a missing style defaults to 2.
        For cp = 0 To nbr_of_couplers - 1
            default_value = "0"
            entry = "CK_X" & cp.ToString()
            coupler(cp).x = read_ini(file, section, entry, default_value)
            coupler(cp).forcedX = coupler(cp).x
            entry = "CK_Y" & cp.ToString()
            coupler(cp).y = read_ini(file, section, entry, default_value)
            coupler(cp).forcedY = coupler(cp).y
            default_value = "2"
            entry = "CK_Style" & cp.ToString()
            coupler(cp).controlStyleID = read_ini(file, section, entry, default_value)
        Next

        'Load the position and type of Tremulants
        section = "TREMKNOBS"
        ' One tremulant control is read per manual, not per rank, with "TK_" keys.
        For tm = 0 To nbr_of_manuals - 1
            default_value = "0"
            entry = "TK_X" & tm.ToString()
            tremulant(tm).x = read_ini(file, section, entry, default_value)
            tremulant(tm).forcedX = tremulant(tm).x
            entry = "TK_Y" & tm.ToString()
            tremulant(tm).y = read_ini(file, section, entry, default_value)
            tremulant(tm).forcedY = tremulant(tm).y
            default_value = "2"
            entry = "TK_Style" & tm.ToString()
            tremulant(tm).controlStyleID = read_ini(file, section, entry, default_value)
        Next

        'Load manual position
        section = "MANUALSPOS"
        ' Unlike knobs, couplers and tremulants, a missing manual style defaults to 0, because
        ' default_value is never changed to "2" in this loop.
        For man = 0 To nbr_of_manuals - 1
            default_value = "0"
            entry = "Man_X" & man.ToString()
            manual(man).x = read_ini(file, section, entry, default_value)
            manual(man).forcedX = manual(man).x
            entry = "Man_Y" & man.ToString()
            manual(man).y = read_ini(file, section, entry, default_value)
            manual(man).forcedY = manual(man).y
            entry = "Man_Style" & man.ToString()
            manual(man).controlStyleID = read_ini(file, section, entry, default_value)
        Next

        'Load labels position
        section = "LABELSPOS"
        ' Label positions are stored on the manual entries themselves, with their own forced
        ' copies and style field.
        For man = 0 To nbr_of_manuals - 1
            default_value = "0"
            entry = "Lab_X" & man.ToString()
            manual(man).labelPosX = read_ini(file, section, entry, default_value)
            manual(man).labelForcedX = manual(man).labelPosX
            entry = "Lab_Y" & man.ToString()
            manual(man).labelPosY = read_ini(file, section, entry, default_value)
            manual(man).labelForcedY = manual(man).labelPosY
            entry = "Lab_Style" & man.ToString()
            manual(man).labelControlStyleID = read_ini(file, section, entry, default_value)
        Next

        'Load SwellBox position
        section = "SWELLBOXPOS"
        For man = 0 To nbr_of_manuals - 1
            default_value = "0"
            entry = "Swe_X" & man.ToString()
            manual(man).swellBoxX = read_ini(file, section, entry, default_value)
            manual(man).swellBoxForcedX = manual(man).swellBoxX
            ' need_SwellBox is set when either coordinate is greater than 0. This code never sets
            ' it back to False, so with both coordinates at 0 it keeps any earlier value.
            If manual(man).swellBoxForcedX > 0 Then manual(man).need_SwellBox = True
            entry = "Swe_Y" & man.ToString()
            manual(man).swellBoxY = read_ini(file, section, entry, default_value)
            manual(man).swellBoxForcedY = manual(man).swellBoxY
            If manual(man).swellBoxForcedY > 0 Then manual(man).need_SwellBox = True
            entry = "Swe_Style" & man.ToString()
            manual(man).swellboxControlStyleID = read_ini(file, section, entry, default_value)
        Next

        'Load pattern requested for this ODF
        section = "PATTERN"
        entry = "RequiredPattern"
        ' When the entry is missing, this sentence becomes the required name. It then fails to
        ' match any normal pattern name, which triggers the alert below.
        default_value = "error, the name of the pattern is missing"
        requiredPattern = read_ini(file, section, entry, default_value)
        requiredPattern = requiredPattern.ToUpper()
        ' Both sides are upper-cased, so the match ignores case.
        If requiredPattern <> patternName.ToUpper() Then
            If French = True Then MsgBox("ALERTE ! Pour construire cet orgue vous devez charger d'abord le fichier Pat suivant  :" + Chr(13) & Chr(10) + requiredPattern)
            If Italian = True Then MsgBox("ATTENZIONE! Per costruire questo organo è necessario caricare  prima il seguente file Pat  :" + Chr(13) & Chr(10) + requiredPattern)
            If English = True Then MsgBox("ALERT ! To build this organ you needs to load first the following pattern  :" + Chr(13) & Chr(10) + requiredPattern)
            ' These calls run after the console, wind and position sections above have already
            ' been read. On a mismatch, ranks, stops and couplers are never read.
            init_All_New()
            init_remaining()
        Else

            'Define the ranks characteristics
            For r = 0 To nbr_Of_Ranks - 1
                With Rank(r)

                    ' Format pads the rank index to two digits, so r = 7 reads section "RANK_07".
                    section = "RANK_" & Format(r, "00")

                    entry = "sampleSet" : default_value = ""
                    .sampleSet = read_ini(file, section, entry, default_value)

                    entry = "sampleFolder" : default_value = ""
                    .rankFolder = read_ini(file, section, entry, default_value)

                    entry = "rankNumber" : default_value = ""
                    .rankNumber = read_ini(file, section, entry, default_value)

                    entry = "rankName" : default_value = ""
                    .rankName = read_ini(file, section, entry, default_value)

                    entry = "percussif" : default_value = ""
                    ' Only the exact text "True" counts, since no case folding is applied; "true"
                    ' gives False.
                    .isPercussive = (read_ini(file, section, entry, default_value) = "True")

                    entry = "releaseFolder" : default_value = ""
                    .NormalReleaseFolder = read_ini(file, section, entry, default_value)
                    ' A release flag is set to "Y" only when its folder is present. An empty
                    ' folder leaves the flag untouched.
                    If .NormalReleaseFolder <> "" Then .withSeparateNormalRelease = "Y"

                    entry = "mediumReleaseFolder" : .mediumReleaseFolder = read_ini(file, section, entry, default_value)
                    If .mediumReleaseFolder <> "" Then
                        ' The duration is read only when a medium release folder exists.
                        ' default_value is still "", so a missing duration comes back as the empty
                        ' default.
                        .withSeparateMediumRelease = "Y" : entry = "mediumDuration" : .mediumDuration = read_ini(file, section, entry, default_value)
                    End If

                    entry = "shortReleaseFolder" : .shortReleaseFolder = read_ini(file, section, entry, default_value)
                    If .shortReleaseFolder <> "" Then
                        ' The same rule applies as for the medium release: the short duration is
                        ' read only with a short folder, and its default is empty.
                        .withSeparateShortRelease = "Y" : entry = "shortDuration" : .shortDuration = read_ini(file, section, entry, default_value)
                    End If

                End With
            Next

            'Load stop's definitions
            totalStopsCount = 0
            ' totalStopsCount, reset just above, counts checked stops across all manuals.
            ' Has_Stops is cleared per manual before its stops are scanned.
            For man = 0 To nbr_of_manuals - 1
                manual(man).Has_Stops = False
                ' r runs to nbr_Of_Ranks inclusive, one index past the rank loop above. stopRank
                ' and Rank are therefore also read at index nbr_Of_Ranks.
                For r = 0 To nbr_Of_Ranks
                    With stopRank(man, r)

                        'Is the box checked ?
                        section = "STOP_" & Format(man, "0") & Format(r, "00")
                        entry = "checked" : default_value = "N"
                        ' Upper-casing makes "y" count as checked, and each checked stop marks its
                        ' manual as having stops.
                        Dim yesNo = read_ini(file, section, entry, default_value).ToUpper()
                        If yesNo = "Y" Then
                            .boxChecked = True : manual(man).Has_Stops = True : totalStopsCount += 1
                        Else
                            .boxChecked = False
                        End If

                        'Is Stereo ?
                        entry = "isStereo" : yesNo = read_ini(file, section, entry, default_value)
                        If yesNo = "Y" Then .isStereo = True Else .isStereo = False

                        'Pipes Layout ?
                        entry = "pipesLayout" : default_value = "1"
                        .pipesLayout = read_ini(file, section, entry, default_value)

                        'Display name ?
                        entry = "displayedname" : default_value = Rank(r).rankName
                        ' A missing display name takes the rank name read in the RANK_ loop above,
                        ' so ranks must be loaded before stops.
                        .displayedName = read_ini(file, section, entry, default_value)

                        entry = "volume36" : default_value = "0"
                        .volume36 = read_ini(file, section, entry, default_value)

                        entry = "volume96" : default_value = "0"
                        .volume96 = read_ini(file, section, entry, default_value)

                        entry = "pitch36" : default_value = "0"
                        .pitch36 = read_ini(file, section, entry, default_value)

                        entry = "pitch96" : default_value = "0"
                        .pitch96 = read_ini(file, section, entry, default_value)

                        entry = "transpo" : default_value = "0"
                        .transpo = read_ini(file, section, entry, default_value)

                        entry = "enclosure" : default_value = ""
                        ' Val reads the leading numeric part of the text and gives 0 for an empty
                        ' string. "3abc" becomes 3, and CInt then rounds any fraction to an
                        ' Integer.
                        .enclosure = CInt(Val(read_ini(file, section, entry, default_value)))

                        '2020 methods
                        entry = "swellBoxModel" : default_value = "0"
                        stopRank(man, r).swellBoxModel = read_ini(file, section, entry, default_value)

                        entry = "tremulant" : default_value = "0"
                        stopRank(man, r).tremulantID = read_ini(file, section, entry, default_value)

                        entry = "tremulantAmp" : default_value = "0"
                        ' The tremulant amplitude goes into the separate two-dimensional
                        ' stopTremulantAmp array, indexed like stopRank, not into a stopRank
                        ' field.
                        stopTremulantAmp(man, r) = read_ini(file, section, entry, default_value)

                        entry = "tremulantModel" : default_value = "0"
                        stopRank(man, r).tremulantModel = read_ini(file, section, entry, default_value)

                        ' A missing reverb tail defaults to 2000.
                        entry = "reverbTail" : default_value = "2000"
                        stopRank(man, r).reverbTail = read_ini(file, section, entry, default_value)

                    End With
                Next
            Next

            'Reset display panel
            PanelConsole_Paint(Nothing, Nothing)
            ' The paint handlers are called directly with Nothing arguments to redraw the panels
            ' from the freshly loaded arrays.
            PanelSamples_Paint(Nothing, Nothing)

            'Load couplers definitions
            section = "COUPLERS" : default_value = "N"
            ' "Y" checks a coupler; a missing or "N" entry unchecks it.
            entry = "c01" : CheckBoxCoupler01.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            ' Keys are two-digit and zero-padded, c01 to c44, and each sets the checkbox with the
            ' same number. Setting Checked raises that box's CheckedChanged event when the value
            ' changes.
            entry = "c02" : CheckBoxCoupler02.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c03" : CheckBoxCoupler03.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c04" : CheckBoxCoupler04.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c05" : CheckBoxCoupler05.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c06" : CheckBoxCoupler06.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c07" : CheckBoxCoupler07.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c08" : CheckBoxCoupler08.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c09" : CheckBoxCoupler09.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c10" : CheckBoxCoupler10.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c11" : CheckBoxCoupler11.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c12" : CheckBoxCoupler12.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c13" : CheckBoxCoupler13.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c14" : CheckBoxCoupler14.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c15" : CheckBoxCoupler15.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c16" : CheckBoxCoupler16.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c17" : CheckBoxCoupler17.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c18" : CheckBoxCoupler18.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c19" : CheckBoxCoupler19.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c20" : CheckBoxCoupler20.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c21" : CheckBoxCoupler21.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c22" : CheckBoxCoupler22.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c23" : CheckBoxCoupler23.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c24" : CheckBoxCoupler24.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c25" : CheckBoxCoupler25.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c26" : CheckBoxCoupler26.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c27" : CheckBoxCoupler27.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c28" : CheckBoxCoupler28.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c29" : CheckBoxCoupler29.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c30" : CheckBoxCoupler30.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c31" : CheckBoxCoupler31.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c32" : CheckBoxCoupler32.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c33" : CheckBoxCoupler33.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c34" : CheckBoxCoupler34.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c35" : CheckBoxCoupler35.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c36" : CheckBoxCoupler36.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c37" : CheckBoxCoupler37.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c38" : CheckBoxCoupler38.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c39" : CheckBoxCoupler39.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c40" : CheckBoxCoupler40.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c41" : CheckBoxCoupler41.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c42" : CheckBoxCoupler42.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c43" : CheckBoxCoupler43.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")
            entry = "c44" : CheckBoxCoupler44.Checked = (read_ini(file, section, entry, default_value).ToUpper = "Y")

            'Load the stops display
            activeManual = Great : RadioButtonGreat.Checked = True
            ' Great becomes the active manual, and activeRank is set to nbr_Of_Ranks, the extra
            ' index the stop loop above also reads. Setting the radio button's Checked can raise
            ' its CheckedChanged event before the panels are redrawn.
            activeRank = nbr_Of_Ranks
            PanelConsole_Paint(Nothing, Nothing)
            PanelSamples_Paint(Nothing, Nothing)
            PanelRank_Paint(Nothing, Nothing)
            PanelParamStop_Paint(Nothing, Nothing)

            'Give information about the pattern required
            If requiredPattern <> patternName.ToUpper() Then
                FormODF.RTB.Text = "Please, load the right pattern (" & requiredPattern & ") and try again.".ToUpper()
            Else
                ' Here ToUpper applies to the whole single literal, so the full message appears in
                ' capitals. The doubled quotes produce literal quote marks around the button
                ' caption.
                FormODF.RTB.Text = "Please, check your organ (authorised manuals, number of notes, enclosures ...) then press ""CREATE CUSTOM ORGAN""".ToUpper()
            End If

            'Display total counted stops
            TextBoxNbTotalStops.Text = totalStopsCount : ButtonSaveCOD.Visible = True
        End If
    End Sub

End Class
