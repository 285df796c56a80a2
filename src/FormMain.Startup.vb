' Runs the startup of the main form and keeps the form-wide settings that other code reads. On
' Load it shows the RAM figures, disposes the splash screen, checks the licence file, fills the
' drawstop style table, applies the interface language, then hands off to further initialisation.
' On Shown it opens the folder dialog if either preferred folder is still empty. The registration
' flags set by check_if_registred are read later by restrictions_Unregistred, so the licence check
' has to run first.
Imports System.IO
Imports System.Math
Imports System.Media



Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, check_if_registred marks the copy as registered with an author title before the
    ''' key is compared. The key comparison then resets it to False whether it matches or not.
    ''' </summary>
    Public author As Boolean = False
    Public version As String = My.Application.Info.Version.ToString
    '***************************Custom *************************
    Public registerFormDisplayed As Boolean = False
  
    '********************************Drawknob Precision ***********************************


    Public drawstopFontName As String = "Verdana"

    '***************************************

    Public KeyActionNoiseWanted As Boolean = False
    Public StopActionNoiseWanted As Boolean = False
    Public blowerNoiseWanted As Boolean = True

    Public defaultButton As New PictureBox


    Public knob_Y_Gap As Integer = 10

    ''' <summary>
    ''' Default custom-organ folder, written with forward slashes and ending in a separator.
    ''' </summary>
    Public ODF_Path As String = "D:/hauptwerk/HauptwerkUserData/CustomOrganDefinitions/"
    ''' <summary>
    ''' The full version string becomes part of the file name, e.g. "FENVEREX
    ''' 1.2.3.4.CustomOrgan_Hauptwerk_xml".
    ''' </summary>
    Public ODF_Name As String = "FENVEREX " & version & ".CustomOrgan_Hauptwerk_xml"


    Public sampleRate As Integer = 2 '1 for 48 000  2 for 44 100
    Public activeManual As Integer = 1
    Public requiredCount As Integer = 0
    ''' <summary>
    ''' An array declared with (10) has 11 slots, indices 0 to 10. The six package arrays share that
    ''' bound, so any index valid in one is valid in all of them.
    ''' </summary>
    Public PackageID(10) As Int64
    Public packageName(10) As String
    Public packageShortName(10) As String
    Public SupplierID(10) As Integer
    Public SupplierName(10) As String
    Public MinimumVersion(10) As String
    Public screenW As Integer = 1016
    Public screenH As Integer = 680
    ''' <summary>
    ''' Upper bound 5 gives six slots, indices 0 to 5.
    ''' </summary>
    Public swBoxID(5) As Integer
    Public infosTxt As String = ""
    Public bkGroundStyle As Integer = 1
    Public MaxRanksPerCol As Integer = 8 ' Max number of ranks displayed in stops tab
    ''' <summary>
    ''' The bounds come from nbr_of_manuals and nbr_Of_Ranks, so each dimension holds one more slot
    ''' than its constant.
    ''' </summary>
    Public stopTremulantAmp(nbr_of_manuals, nbr_Of_Ranks) As Integer
    Public loc As New Point
    Public siz As New Size

    ''' <summary>
    ''' InitializeComponent builds the designer controls here, before Load fires, so Translate can
    ''' overwrite their Text.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Int truncates after dividing by 1,000,000, so the figures are decimal megabytes. For
        ' example, 8,589,934,592 bytes shows as 8589.
        LabelRam.Text = "Available RAM : " & Int(My.Computer.Info.AvailablePhysicalMemory / 1000000) & " / total RAM " & Int(My.Computer.Info.TotalPhysicalMemory / 1000000)
        SplashScreen1.Dispose()
        ' The registration check runs before the other setup and sets the window title. Translate
        ' never writes the form's own Text, so that title survives the language pass.
        check_if_registred()

        init_custom_controls()
        Translate()
        init_All_New()
        init_remaining()
    End Sub
    ''' <summary>
    ''' Each language flag is tested on its own, and a block only overwrites the items it names.
    ''' Anything it skips keeps its designer text. If more than one flag were True, the later block
    ''' would win for the items both set.
    ''' </summary>
    Private Sub Translate()

        If French = True Then
            '*********************Files*******************************"
            Me.menu_Files.Text = "Fichiers"
            Me.MenuOpenPersonalTemplate.Text = "Utiliser un sample-set personnel (charger un fichier *.Pat)"
            Me.MenuOpenDefaultTemplate.Text = "Utiliser le sample-set Fenverex (charger Fenverex.Pat)"
            Me.MenuOpenFenverexExtendedTemplate.Text = "Utiliser le sample-set Fenverex étendu (charger FenverexExtended.Pat)"
            Me.MenuOpenStAnneMoseleyTemplate.Text = "Utiliser le sample-set Ste-Anne Moseley"
            Me.Menu_Open_a_Codf.Text = "Ouvrir un fichier CODF"
            Me.MenuResetAll.Text = "Tout réinitialiser"
            Me.MenuQuit.Text = "Quitter"
            '*********************ORGANS******************************'
            Me.menu_Organs.Text = "Orgues"
            Me.Menu_Save_Custom_Organ_Settings.Text = "Sauvegarder l'orgue avec ses réglages"
            Me.Menu_Load_Custom_Organ_Setting.Text = "Charger un orgue avec ses réglages"

            '*********************Options & Setups*************************'
            Me.Menu_Options.Text = "Options"
            Me.MenuCustomImg.Text = "Charger une image de fond"

            Me.menuAllChoirEnclosed.Text = "Tout le Grand-Choeur est expressif"
            Me.menuAllPositiveEnclosed.Text = "Tout le Positif est expressif"
            Me.menuAllSwellEnclosed.Text = "Tout le Récit est expressif"
            Me.menuAllSwellWithTremulant.Text = "Tremblant sur tout le Récit"

            Me.menuManualsLocation.Text = "Position des claviers : au centre"

            Me.menuSoundActivated.Text = "Activation du son"
            Me.menuStrongWindFlow.Text = "Fort débit de vent"


            '********************Parameters & Style ***********************'
            Me.Menu_Parameters.Text = "Parametres"

            Me.MenuDrawstopStyle.Text = "Style des boutons (jeux,tremulants, couplers)"

            '*******************************************************************'
            '*********************HELP MENU**************************************'
            Me.MenuHelp.Text = "Aide"
            Me.menuAboutUniqueID.Text = "A propos du N° ID unique"
            Me.MenuHowToStart.Text = "Comment démarrer"
            Me.MenuEnclosedManuals.Text = "Claviers expressifs (enclosed manuals)"
            Me.MenuPipesLayout.Text = "Disposition des tuyaux (pipes layout)"
            Me.MenuTrebleAndBassPitch.Text = "Pitch des aigus et basses"
            Me.MenuSelectUnselectAStop.Text = "Mettre ou enlever un jeu"
            Me.MenuMixingStopsFromDifferentSamplesets.Text = "Mélanger des jeux issus de differents sample-sets"
            Me.WhereAreYourPathsToolStripMenuItem.Text = "Ou se trouvent mes répertoires ?"
            Me.RegisterToolStripMenuItem.Text = "Enregistrement de Fenverex 2020"
            FormRegister.Text = "Enregistrement de Fenverex 2020"


            '***************BOTTOM BUTTONS*******************************'
            Me.Button_create_ODF.Text = "Créer le CODF (fichier de définition)"
            Me.ButtonFastControl.Text = "Prévisualisation rapide"
            Me.ButtonInfos.Text = "Montrer/cacher les infos"
            Me.Button_Edit_ODF.Text = "Voir/modifier le fichier CODF"
            Me.Button_Save_ODF.Text = "Sauvegarder le fichier CODF"

        End If

        ' Besides the shared items, the Italian block also relabels the drawstop style submenu and
        ' the FormPaths dialog, which the French block leaves untouched.
        If Italian = True Then
            '*********************Files*******************************"
            Me.menu_Files.Text = "File"
            Me.MenuOpenPersonalTemplate.Text = "Utilizzare un sample-set personale (caricare un file *.Pat)"
            Me.MenuOpenDefaultTemplate.Text = "Utilizzare il sample-set Fenverex (caricare Fenverex.Pat)"
            Me.MenuOpenFenverexExtendedTemplate.Text = "Utilizzare il sample-set Fenverex esteso (caricare FenverexExtended.Pat)"
            Me.MenuOpenStAnneMoseleyTemplate.Text = "Utilizzare il sample-set Ste-Anne Moseley"
            Me.Menu_Open_a_Codf.Text = "Aprire un file CODF"
            Me.MenuResetAll.Text = "Reinizializzare tutto"
            Me.MenuQuit.Text = "Uscire"
            '*********************ORGANS******************************'
            Me.menu_Organs.Text = "Organi"
            Me.Menu_Save_Custom_Organ_Settings.Text = "Salvare le impostazioni correnti dell'organo"
            Me.Menu_Load_Custom_Organ_Setting.Text = "Caricare le impostazioni di un organo"

            '*********************Options & Setups*************************'
            Me.Menu_Options.Text = "Opzioni"
            Me.MenuCustomImg.Text = "Caricare una immagine di Sfondo"
            Me.MenuCustomImg.Text = "Caricare una immagine di Sfondo"
            Me.menuAllChoirEnclosed.Text = "Tutto l'Organo Eco è espressivo"
            Me.menuAllPositiveEnclosed.Text = "Tutto il Positivo è espressivo"
            Me.menuAllSwellEnclosed.Text = "Tutto il Recitativo è espressivo"
            Me.menuAllSwellWithTremulant.Text = "Tremolo su tutto il recitativo"

            Me.menuManualsLocation.Text = "Posizione delle tastiere: al centro"

            Me.menuSoundActivated.Text = "Attivazione del suono"
            Me.menuStrongWindFlow.Text = "Flusso alto del vento"


            '********************Parameters & Style ***********************'
            Me.Menu_Parameters.Text = "Parametri"

            Me.MenuDrawstopStyle.Text = "Stile dei bottoni (registri, tremoli, accoppiatori)"

            Me.WhiteSmallMenuItem.Text = "Bianco Piccolo"
            Me.WhiteLargeMenuItem.Text = "Bianco Largo"
            Me.WoodSmallMenuItem.Text = "Legno Piccolo"
            Me.WoodLargeMenuItem.Text = "Legno Largo"
            Me.WhiteVeryLargeMenuItem.Text = "Bianco Molto Largo"
            Me.WoodVeryLargeMenuItem.Text = "Legno Molto Largo"
            Me.RedTabMenuItem.Text = "Placchetta Rossa"
            Me.WhiteTabMenuItem.Text = "Placchetta Bianca"
            Me.YellowTabMenuItem.Text = "Placchetta Gialla"
            Me.RectangleWhiteMenuItem.Text = "Rettangolo Bianco"
            Me.RectangleWoodMenuItem.Text = "Rettangolo Legno"
            Me.YIntervalBeetwenDrawstopsToolStripMenuItem.Text = "Intervallo Y tra le placchette dei registri"

            '*********************HELP MENU**************************************'
            Me.MenuHelp.Text = "Aiuto"
            Me.menuAboutUniqueID.Text = "A proposito di N° ID unico"
            Me.MenuHowToStart.Text = "Come iniziare"
            Me.MenuEnclosedManuals.Text = "Trastiere espressive (enclosed manuals)"
            Me.MenuPipesLayout.Text = "Disposizione delle canne(pipes layout)"
            Me.MenuTrebleAndBassPitch.Text = "Pitch Alto e Basso"
            Me.MenuSelectUnselectAStop.Text = "Aggiunta o rimozione di un registro"
            Me.MenuMixingStopsFromDifferentSamplesets.Text = "Mescolare dei registri da diversi sample-sets"
            Me.menuShortMediumNormalRelease.Text = "Rilascio corto, medio, normale"
            Me.WhereAreYourPathsToolStripMenuItem.Text = "Dove si trovano le mie directory ?"
            Me.RegisterToolStripMenuItem.Text = "Registrazione di Fenverex 2020"
            FormRegister.Text = "Registrazione di Fenverex 2020"

            ' FormPaths is used through its default instance, so these labels land on the same
            ' dialog that Form1_Shown later shows.
            FormPaths.Text = "POSIZIONE DELLE CARTELLE"
            FormPaths.labelPathLoc01.Text = "FENVEREX ha necessità di sapere dove si trova la vostra cartella OrganInstallationPackages:"
            FormPaths.LabelPathLoc02.Text = "FENVEREX ha necessità di sapere dove si trova la vostra cartella  CustomOrganDefinitions:"
            FormPaths.ButtonSearch_Package.Text = "Ricerca OrganInstallationPackages"
            FormPaths.ButtonSearch_Custom.Text = "Ricerca CustomOrganDefinitions"
            FormPaths.Button_closeForm2.Text = "Non chiudere"


            '***************BOTTOM BUTTONS*******************************'

            Me.Button_create_ODF.Text = "Creare il CODF (file di definizione)"
            Me.ButtonFastControl.Text = "Anteprima rapida"
            Me.ButtonInfos.Text = "Mostra / Nascondi le informazioni"
            Me.Button_Edit_ODF.Text = "Visualizzare / modificare il file CODF"
            Me.Button_Save_ODF.Text = "Salvare il file CODF"

        End If

        ' The English block sets only eight captions; every other item keeps its designer text.
        If English = True Then

            MenuOpenPersonalTemplate.Text = "Use a personal sample-set (load a *.Pat File)"
            MenuOpenDefaultTemplate.Text = "Use Fenverex sample-set (load Fenverex.Pat File)"
            MenuOpenFenverexExtendedTemplate.Text = "Use Fenverex extended sample-set (load Fenverex_Extended.Pat File)"
            MenuOpenStAnneMoseleyTemplate.Text = "Use Ste-Anne Moseley sample-set"
            Menu_Open_a_Codf.Text = "Open a CODF file"

            menuAboutUniqueID.Text = "About organ unique N° ID"
            MenuTrebleAndBassPitch.Text = "Treeble and Bass Pitch"
            MenuDrawstopStyle.Text = "Drawstop style (stops, tremulants, couplers)"

        End If

    End Sub


    ''' <summary>
    ''' Shown fires once, after the main form first appears, so the folder dialog opens over a
    ''' visible main window.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' A folder that was never assigned opens FormPaths too.
        If prefSampleSetFolder = "" Then
            FormPaths.Show()
        End If
        ' Both tests show the same default FormPaths instance. When both folders are empty, the
        ' second Show does not open a second window.
        If prefCustomOrganFolder = "" Then
            FormPaths.Show()

        End If


    End Sub
    ''' <summary>
    ''' Reads a two-line licence file, derives a number from the first six characters of the
    ''' upper-cased user line and compares it with the number on the second line. Defaults are set
    ''' first, so any early exit leaves the copy unregistered with a demo title.
    ''' </summary>
    Private Sub check_if_registred()
        Dim checkLKey As Double
        registred = False
        ' Set to True whatever the outcome of the check.
        allowCustomSamplesetODF = True
        Text = "M.Y.C.O 2016 version " & Val(version) & " DEMO VERSION (unregistred)."
        Try
            ' The file is looked up in the data subfolder next to the executable.
            licenseFile = Application.StartupPath & "\data\licenceKey.txt"
            If My.Computer.FileSystem.FileExists(licenseFile) = False Then
                Text = "M.Y.C.O 2016 version " & Val(version) & " ( DEMO VERSION because the File Licence.txt is missing)"
                Exit Sub
            End If
            FileOpen(1, licenseFile, OpenMode.Input)
            licenseUser = LineInput(1).ToUpper   'read first line
            ' Val returns 0 when the second line is blank or does not start with a number.
            licenseKey = Val(LineInput(1))       'read second line

            ' The file is closed straight after the two reads, before any check can end the
            ' program.
            FileClose(1)
            ' A name shorter than six characters ends the whole application through End, because
            ' the Mid calls below read characters 1 to 6.
            If Len(licenseUser) < 6 Then
                MsgBox("Wrong licenseuser")
                End
            End If
            ' Each of the six character codes is weighted and either added to or multiplied into
            ' the running value, in a fixed order. A Double holds the result because the repeated
            ' products exceed the Integer range.
            Dim t As String
            t = Strings.Left(licenseUser, 1).ToUpper
            checkLKey = Asc(t) * 321
            t = Mid(licenseUser, 2, 1).ToUpper
            checkLKey = checkLKey + (Asc(t) * 45)
            t = Mid(licenseUser, 3, 1).ToUpper
            checkLKey = checkLKey * (Asc(t) * 5)
            t = Mid(licenseUser, 4, 1).ToUpper
            checkLKey = checkLKey + (Asc(t) * 2)
            t = Mid(licenseUser, 5, 1).ToUpper
            checkLKey = checkLKey * (Asc(t) * 7)
            t = Mid(licenseUser, 6, 1).ToUpper
            checkLKey = checkLKey * (Asc(t) * 13)


            ' This test comes after the value is computed but before the comparison, so the author
            ' path only needs a readable file with a name of six or more characters.
            If author = True Then
                registred = True
                Text = "FENVEREX 2020 version " & Val(version) & " with computer being registered as AUTHOR's"
                Exit Sub
            End If

            ' The comparison is exact equality between the Val result and the computed Double.
            If licenseKey = checkLKey Then
                registred = True
                author = False
                Text = "M.Y.C.O version " & Val(version) & "  REGISTERED VERSION (Owner : " & licenseUser & ")"
            Else
                registred = False
                author = False
                Text = "M.Y.C.O version " & Val(version) & "  UNREGISTERED VERSION"

            End If

        Catch ex As Exception

            ' Any failure, such as LineInput reading past the end of a one-line file, is only
            ' reported. The copy stays unregistered with the demo title set earlier.
            MsgBox(ex.Message)


        End Try
    End Sub

    ''' <summary>
    ''' Shows the register form only when the copy is unregistered. The flag is set even for
    ''' registered users, so every later call returns at once.
    ''' </summary>
    Private Sub restrictions_Unregistred()
        If registerFormDisplayed = True Then Exit Sub
        If registred = False Then
            FormRegister.Show()
        End If
        registerFormDisplayed = True
    End Sub

    '****************************** custom buttons*************************************

    Private Sub init_custom_controls()
        ' Resets knobSelectedStyle to 0 before the style table is filled.
        knobSelectedStyle = 0

        ' Each entry's text box is inset from its own size: TxtRight = w - 1 and TxtBottom = h - 3.
        ' For 39 x 39 the text spans x 1..38 and y 3..36.
        With customButton(0)
            .w = 39
            .h = 39
            .r = 0
            .g = 0
            .b = 0
            .imgOn = "Button05-White-Small-On.bmp"
            .imgOff = "Button05-White-Small-Off.bmp"
            .imgMask = "Button05-White-Small-mask.bmp"
            .txtLeft = 1
            ' customButton(0).w is the same value as .w inside this With block, assigned two lines
            ' above. The w and h assignments must stay ahead of the text-box lines that read them.
            .TxtRight = customButton(0).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(0).h - 3
            .txtSize = 7
        End With

        With customButton(1)

            .w = 47
            .h = 47
            .r = 0
            .g = 0
            .b = 0
            .imgOn = "Button04-White-Large-On.bmp"
            .imgOff = "Button04-White-Large-Off.bmp"
            .imgMask = "Button04-White-Large-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(1).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(1).h - 3
            ' The larger 47 pixel buttons use text size 8 against 7 for the 39 pixel ones. Their
            ' text box spans x 1 to 46 and y 3 to 44.
            .txtSize = 8
        End With
   

        With customButton(2)
            .w = 39
            .h = 39
            .r = 200
            .g = 200
            .b = 200
            .imgOn = "Button07-Wood-Small-On.bmp"
            .imgOff = "Button07-Wood-Small-Off.bmp"
            .imgMask = "Button07-Wood-Small-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(2).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(2).h - 3
            .txtSize = 7
        End With

        With customButton(3)
            .w = 47
            .h = 47
            .r = 200
            .g = 200
            .b = 200
            .imgOn = "Button06-Wood-Large-On.bmp"
            .imgOff = "Button06-Wood-Large-Off.bmp"
            .imgMask = "Button06-Wood-Large-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(3).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(3).h - 3
            .txtSize = 8
        End With

        With customButton(4)
            ' For this 138 by 36 rectangle, the text box spans x 1 to 137 and y 3 to 33.
            .w = 138
            .h = 36
            .r = 0
            .g = 0
            .b = 0
            .imgOn = "Stop16-Rectangle-White-On.bmp"
            .imgOff = "Stop16-Rectangle-White-Off.bmp"
            .imgMask = "Stop16-Rectangle-White-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(4).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(4).h - 3
            .txtSize = 9
        End With

        With customButton(5)
            .w = 138
            .h = 36
            .r = 200
            .g = 200
            .b = 200
            .imgOn = "Stop17-Rectangle-Wood-On.bmp"
            .imgOff = "Stop17-Rectangle-Wood-Off.bmp"
            .imgMask = "Stop17-Rectangle-Wood-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(5).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(5).h - 3
            .txtSize = 9
        End With

        With customButton(6)
            ' For an 85 by 85 drawknob, the text box spans x 1 to 84 and y 3 to 82.
            .w = 85
            .h = 85
            .r = 10
            .g = 10
            .b = 50
            .imgOn = "Stop04-Drawknob-White-Large-On.bmp"
            .imgOff = "Stop04-Drawknob-White-Large-Off.bmp"
            .imgMask = "Stop04-Drawknob-White-Large-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(6).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(6).h - 3
            .txtSize = 9
        End With

        With customButton(7)
            .w = 85
            .h = 85
            .r = 200
            .g = 200
            .b = 240
            .imgOn = "Stop06-Drawknob-Wood-Large-On.bmp"
            .imgOff = "Stop06-Drawknob-Wood-Large-Off.bmp"
            .imgMask = "Stop06-Drawknob-Wood-Large-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(7).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(7).h - 3
            .txtSize = 9
        End With

        With customButton(8)
            .w = 54
            ' Tabs are taller than they are wide. For 54 by 80, the text box spans x 1 to 53 and y
            ' 3 to 77.
            .h = 80
            .r = 60
            .g = 0
            .b = 0
            .imgOn = "Stop08-Tab-White-On.bmp"
            .imgOff = "Stop08-Tab-White-off.bmp"
            .imgMask = "Stop08-Tab-White-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(8).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(8).h - 3
            .txtSize = 8
        End With

        With customButton(9)

            .w = 54
            .h = 80
            .r = 200
            .g = 200
            .b = 200
            .imgOn = "Stop09-Tab-Red-On.bmp"
            .imgOff = "Stop09-Tab-Red-Off.bmp"
            .imgMask = "Stop09-Tab-Red-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(9).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(9).h - 3
            .txtSize = 8
        End With

        With customButton(10)
            .w = 54
            .h = 80
            .r = 40
            .g = 0
            .b = 0
            .imgOn = "Stop10-Tab-Yellow-On.bmp"
            .imgOff = "Stop10-Tab-Yellow-Off.bmp"
            .imgMask = "Stop10-Tab-Yellow-mask.bmp"
            .txtLeft = 1
            .TxtRight = customButton(10).w - 1
            .TxtTop = 3
            .TxtBottom = customButton(10).h - 3
            .txtSize = 8
        End With

    End Sub

End Class
