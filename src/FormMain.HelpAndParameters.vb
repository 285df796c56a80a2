' Event handlers for the main form that copy control values into shared form and console state,
' plus Help menu handlers that show localized instructions in message boxes. Edits are written to
' whichever rank activeManual and activeRank select, to the console structure, or to form-level
' fields such as Grid, screenW, screenH, the style numbers and the allow*Page flags. Numeric text
' boxes use a Leave handler that clears out-of-range entries and a TextChanged handler that stores
' only in-range values, so the stored value changes only on acceptable input. Each help handler
' tests the French, Italian and English flags in separate If blocks, so one box is shown for every
' flag that is set, in that order, and none if no flag is set.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows.Forms
Imports Ralvolia.structures

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Pipes Layout"

    ''' <summary>
    ''' Values 1 to 6 each get a caption. Any other value leaves the label showing its previous
    ''' text, but the value is still stored below.
    ''' </summary>
    Private Sub NumericPipesLayout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericPipesLayout.ValueChanged
        Select Case NumericPipesLayout.Value
            Case 1
                LabelPipesLayout.Text = "C,C# divided,C left, bass outermost"
            Case 2
                LabelPipesLayout.Text = "C,C# divided,C right, bass outermost"
            Case 3
                LabelPipesLayout.Text = "C,C# divided,C left, bass innermost"
            Case 4
                LabelPipesLayout.Text = "C,C# divided,C right, bass innermost"
            Case 5
                LabelPipesLayout.Text = "Linear, bass on the left"
            Case 6
                LabelPipesLayout.Text = "Linear, bass on the right"
        End Select
        ' The NumericUpDown Decimal is converted implicitly on assignment. The target is the
        ' stopRank entry picked by activeManual and activeRank, so both must point at the rank on
        ' screen before this control changes, or the layout lands on another rank.
        stopRank(activeManual, activeRank).pipesLayout = NumericPipesLayout.Value
    End Sub

#End Region

#Region "General Buttons"

    ''' <summary>
    ''' Stores the general button count and recomputes the end X of the general button row.
    ''' </summary>
    Private Sub NumericGenerals_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericGenerals.ValueChanged
        With console
            ' The count is stored before the zero test, so zero is still recorded even though the
            ' end position is not recomputed.
            .nbrOfGenerals = NumericGenerals.Value

            ' With no buttons there is no row to size, so generalsPosX2 keeps whatever value it
            ' had before.
            If NumericGenerals.Value = 0 Then
                Exit Sub

            End If

            ' Each general button takes 45 units of width. For example, generalsPosX = 100 with 8
            ' buttons gives 100 + 45 * 8 = 460. The two position handlers further down do not
            ' recompute this value, so it changes only when the count changes.
            .generalsPosX2 = .generalsPosX + 45 * .nbrOfGenerals
        End With
    End Sub


#End Region

    Private Sub ButtonDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDebug.Click
        ' Each click flips the visibility of dbug, so the button both opens and hides it.
        dbug.Visible = Not dbug.Visible
    End Sub

    Private Sub ButtonSaveCOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveCOD.Click
        save_COD_File()
    End Sub

    ''' <summary>
    ''' While the box is checked, both size inputs are disabled, so the size copied here cannot
    ''' drift from what the boxes show.
    ''' </summary>
    Private Sub CheckBoxLockScreenSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxLockScreenSize.CheckedChanged
        NumericScreenH.Enabled = Not CheckBoxLockScreenSize.Checked
        NumericScreenw.Enabled = Not CheckBoxLockScreenSize.Checked
        ' screenW and screenH are copied only at the moment of locking. Unchecking re-enables the
        ' inputs, but the last locked values stay in effect until the next lock. screenH is also
        ' the bound used by the TextBoxGenY handlers.
        If CheckBoxLockScreenSize.Checked Then
            screenW = NumericScreenw.Value
            screenH = NumericScreenH.Value
        End If
    End Sub

#Region "menu Help"

    ''' <summary>
    ''' Every help handler builds txt by appending lines separated by vbCrLf and shows it with
    ''' MsgBox. txt is assigned afresh in each language block, so nothing carries over when several
    ''' flags are set.
    ''' </summary>
    Private Sub help_HowToStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHowToStart.Click
        Dim txt As String
        If French Then
            txt = "Au premier lancement de Fenverex, vous devez indiquer où Hauptwerk-4 range vos sample-sets et vos custom organs."
            txt &= vbCrLf & "Ensuite, ouvrez le menu Files et chargez le fichier pattern d'un orgue dont vous possedez le sample-set."
            txt &= vbCrLf & "Si vous n'avez pas de sample-sets, chargez Fenverex ou St-Anne Moseley Pattern."
            txt &= vbCrLf & "Choisissez vos claviers et fixez en le nombre de touches ou pedales"
            txt &= vbCrLf & "Pour chaque clavier, selectionnez quelques jeux."
            txt &= vbCrLf & "Ajoutez des couplers, mais seulement ceux relatifs aux claviers activés."
            txt &= vbCrLf & "Avec le menu Parameters, choisissez le style des bouttons."
            txt &= vbCrLf & "Avec le menu Options, choisissez claviers au centre ou à gauche. Vous pourrez les deplacer plus tard."
            ' Appending an empty string after vbCrLf puts a blank line in the box, separating the
            ' setup steps from the build-and-save steps.
            txt &= vbCrLf & ""
            txt &= vbCrLf & "Pressez le boutton Create the ODF, attendez quelques secondes."
            txt &= vbCrLf & "Pressez Fast preview pour voir si tout est OK et pour déplacer si besoin des objets"
            txt &= vbCrLf & "Sauvez le fichier ODF de cet orgue avec le boutton save Organ Definition."
            txt &= vbCrLf & "Si vous voulez ré-ouvrir cet orgue plus tard, sauver votre travail avec le menu Organs."
            MsgBox(txt, MsgBoxStyle.OkOnly, "COMMENT DEBUTER AVEC FENVEREX 2016")
        End If
        If Italian Then
            txt = "Al primo avvio di Fenverex, voi dovete indicare dove Hauptwerk-4 posiziona i vostri sample-sets e i vostri custom organs."
            txt &= vbCrLf & "Allora, aprite il menù Files e caricate il file pattern di un organo dove voi avete il sample-set."
            txt &= vbCrLf & "Se voi non avete un sample-sets, caricate il Pattern di Fenverex o di  St-Anne Moseley."
            txt &= vbCrLf & "Scegliete le vostre tastiere e impostate il numero dei tasti al pedale"
            txt &= vbCrLf & "Per ogni tastiera selezionare qualche registro."
            txt &= vbCrLf & "Aggiungete degli accoppiatori, ma solamente quelli relativi alle tastiere in uso."
            txt &= vbCrLf & "Con il menu Parametri, scegliere lo stile dei pulsanti."
            txt &= vbCrLf & "Con il menu Opzioni, scegliere tastiere nel centro o a sinistra. È possibile spostarli in seguito."
            txt &= vbCrLf & ""
            txt &= vbCrLf & "Piagiate il pulsante Create the ODF, attendete qualche secondo."
            txt &= vbCrLf & "Pigiate Fast preview per vedere se tutto è OK e per posizionare al bisogno gli oggetti"
            txt &= vbCrLf & "Salvate il file ODF di questo organo con il pulsante save Organ Definition."
            txt &= vbCrLf & "Se voi volete riaprire questo organo più tardi, salvate il vostro lavoro con il menù Organs."
            MsgBox(txt, MsgBoxStyle.OkOnly, "COME COMINCIARE CON FENVEREX 2016")
        End If
        If English Then
            txt = "The first time you run Fenverex, you must indicate where Hauptwerk-4 stores your sample-sets and your custom organs."
            txt &= vbCrLf & "Open the menu Files and load the pattern file of an organ whose sample-set you have."
            txt &= vbCrLf & "If you have no sample-sets, load Fenverex or St-Anne Moseley Pattern."
            txt &= vbCrLf & "Select the manuals you want to use and set the number of keys or pedals"
            txt &= vbCrLf & "For each manual, select some stops."
            txt &= vbCrLf & "Select some couplers, but only couplers relative to the manuals you have activated."
            txt &= vbCrLf & "With the menu Parameters, you can choose the style of the buttons."
            txt &= vbCrLf & "With the menu Options, choose if you want the manuals to be at the center or left of the screen."
            txt &= vbCrLf & ""
            txt &= vbCrLf & "Press the button Create the ODF, wait a few seconds."
            txt &= vbCrLf & "Press Fast preview to see if all is OK"
            txt &= vbCrLf & "Save the ODF of this custom organ, with the button save Organ Definition."
            txt &= vbCrLf & "If you want to re-open this organ later, save the settings with the menu Organs."
            MsgBox(txt, MsgBoxStyle.OkOnly, "HOW TO START WITH FENVEREX 2016")
        End If

    End Sub

    ''' <summary>
    ''' Shows the explanation of the organ unique ID in each selected language.
    ''' </summary>
    Private Sub help_AboutOrganUniqueID(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAboutUniqueID.Click
        Dim txt As String
        If French Then
            txt = "Par défaut le n° ID unique est fixé 890000."
            txt &= vbCrLf & "Ne changez pas ce n°, sauf si vous avez bati un très bel orgue que vous comptez utiliser régulièrement."
            txt &= vbCrLf & "Parce que si vous créez beaucoup d'orgues avec des n° differents numbers, vous allez vite remplir votre disque dur."
            txt &= vbCrLf & "Vous pouvez sans probleme, créer des orgues ayant le même ID, s'il s'agit seulement d'orgues que vous n'envisagez pas de conserver."
            txt &= vbCrLf & "Les numéros permis vont de 890000 à 899999."
            MsgBox(txt, MsgBoxStyle.OkOnly, "A PROPOS DU N° UNIQUE ID")
        End If
        If Italian Then
            txt = "Per impostazione base il n° ID unico è fissato a 890000."
            txt &= vbCrLf & "Non cambiate questo numero, tranne il caso in cui avete un bellissimo organo che intendete utilizzare regolarmente."
            txt &= vbCrLf & "Perché se si creano molti organi con differenti numeri, si può riempire rapidamente il vostro disco rigido."
            txt &= vbCrLf & "Si può senza problema, creare degli organi con lo stesso ID, se è un organo che non si intende conservare.."
            txt &= vbCrLf & "I numeri permessi vanno da 890000 à 899999."
            MsgBox(txt, MsgBoxStyle.OkOnly, "A PROPOSITO DI N° ID UNICO")
        End If
        If English Then
            txt = "By default organ unique ID is set to 890000."
            txt &= vbCrLf & "Do not change this number, unless you have designed a very good organ you want to keep forever."
            txt &= vbCrLf & "Because, if you create many organs with different numbers, you will very quickly fill your hard disk."
            txt &= vbCrLf & "It is not a problem, you can store many organs sharing the same number if they are not important"
            txt &= vbCrLf & "Authorized numbers are 890000 to 899999."
            MsgBox(txt, MsgBoxStyle.OkOnly, "ABOUT ORGAN UNIQUE ID")
        End If


    End Sub

    ''' <summary>
    ''' Shows how to enclose a whole manual or single stops in a swell box, in each selected
    ''' language.
    ''' </summary>
    Private Sub help_EnclosedManuals(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEnclosedManuals.Click
        Dim txt As String
        If French Then
            txt = "Vous pouvez enfermer dans une boîte d'expression, tout un clavier ou seulement quelques jeux."
            txt &= vbCrLf & "Pour enfermer un clavier entier, utilisez le menu Options ou cochez ""is enclosed"" pour chaque jeu séparément."
            txt &= vbCrLf & "Il y a 3 modeles pré-reglés de swell box, le modèle normal est le n° 1."
            txt &= vbCrLf & "SVP, vérifiez toujours que chaque jeu enfermé utilise un modèle de swellbox égal à 1, 2 ou 3."
            MsgBox(txt, MsgBoxStyle.OkOnly, "CLAVIERS ENFERMES")
        End If
        If Italian Then
            txt = "Voi potere inserire all'interno di una cassa espressiva, tuttti i registri di una tastiera o solamente una parte di essi."
            txt &= vbCrLf & "Per rinchiudere una intera tastiera , utilizzate il menù Options O spuntate ""is enclosed"" per ogni registro separatamente."
            txt &= vbCrLf & "Ci sono 3 modelli preimpostati di swell box, il modello normale è il n° 1."
            txt &= vbCrLf & "Per favore, verificare sempre che un registro chiuso in cassa espressiva utilizzi un modello di swellbox uguale a 1, 2 o 3."
            MsgBox(txt, MsgBoxStyle.OkOnly, "TASTIERE IN CASSA ESPRESIVA")
        End If
        If English Then
            txt = "You can enclose any manual, or only enclose some stops."
            txt &= vbCrLf & "To enclose an entire manual, you can use the menu Options or check ""is enclosed"" for each stop separately."
            txt &= vbCrLf & "They are 3 preset models of swell box, the normal one is number 1."
            txt &= vbCrLf & "Please check that each enclosed stop has its swellbox model equal to 1, 2 or 3."
            MsgBox(txt, MsgBoxStyle.OkOnly, "ENCLOSED MANUALS")
        End If

    End Sub

    ''' <summary>
    ''' Shows the meaning and suggested range of the bass and treble pitch values, in each selected
    ''' language.
    ''' </summary>
    Private Sub help_TrebleAndBassPitch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTrebleAndBassPitch.Click
        Dim txt As String
        If French Then
            txt = "Le Pitch (hauteur du son) est determiné dans le fichier pattern qui décrit chaque jeu d'un sample-set, mais il peut aussi etre changé dans Fenverex."
            txt &= vbCrLf & "Vous pouvez modifier le Pitch pour accorder un jeu, par exemple quand vous des jeux venant de differents sample-sets."
            txt &= vbCrLf & "Vous pouvez aussi utiliser Pitch pour creer de nouveaux jeux ,comme des mutations, en transposant. L'unité de Pitch est le cent."
            txt &= vbCrLf & "En principe, le pitch doit etre le même pour les basses (pitch36) et les notes hautes (pitch96)."
            txt &= vbCrLf & "Les Radio Boutons sont des valeurs préselectionnées de pitch pour creer des tierces, quintes, octaves etc."
            txt &= vbCrLf & "Des petites valeurs, comme 8, 9, 10, servent aussi à creer un effet de chorus comme pour la voix celeste."
            txt &= vbCrLf & "Les valeurs min et max conseillées sont -2400 et + 2400 (- ou + 2 octaves)."
            MsgBox(txt, MsgBoxStyle.OkOnly, "TREBLE & BASS PITCH")
        End If
        If Italian Then
            txt = "Il Pitch (altezza del suono) viene impostato dentro il file pattern  per ciascun registro di un sample-set, ma può essere altrimenti modoficato dentro a Fenverex."
            txt &= vbCrLf & "Voi potete modificare il Pitch per accordare un registro, per esempio quando dei registri provengono da differenti sample-sets."
            txt &= vbCrLf & "Voi potete anche utilizzare il Pitch per creare dei nuovi registri ,come delle mutazioni, nelle trasposizioni. L'unità del Pitch è il cent."
            txt &= vbCrLf & "In linea di principio, il pitch deve essere lo stesso per le note basse (pitch36) e le note alte (pitch96)."
            txt &= vbCrLf & "I Radio Boutons sono dei valori preselezionati del pitch per creare delle terze, quinte, ottave etc."
            txt &= vbCrLf & "Dei piccoli valori, comme 8, 9, 10, servono inoltre per effetti di chorus come per la voce celeste."
            txt &= vbCrLf & "I valori min et max consigliati sono -2400 et + 2400 (- o + 2 ottave)."
            MsgBox(txt, MsgBoxStyle.OkOnly, "PITCH ALTO & BASSO")
        End If
        If English Then
            txt = "Pitch is set in the pattern file for each sample-set, but can be edited in Fenverex."
            txt &= vbCrLf & "You can use Pitch to tune a stop, for example when you mix stops from different sample-sets."
            txt &= vbCrLf & "You can use Pitch to create new stops , as mutations, by transposing. Pitch unit is the cent."
            txt &= vbCrLf & "Normally, the pitch value must be the same for the bass and hight notes."
            txt &= vbCrLf & "The Transpose Radio Buttons use preset values of the pitch to create 3rd, 5th, octave etc."
            txt &= vbCrLf & "Small values, like 8, 9, 10, are used to create a chorus effect like voix celeste."
            txt &= vbCrLf & "Suggested min and max values are -2400 and + 2400 (- or + 2 octaves)."
            MsgBox(txt, MsgBoxStyle.OkOnly, "TREBLE & BASS PITCH")
        End If

    End Sub

    ''' <summary>
    ''' The six cases listed here match the captions set by NumericPipesLayout_ValueChanged. A new
    ''' layout number needs a caption there and a line here in every language.
    ''' </summary>
    Private Sub help_PipesLayout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPipesLayout.Click
        Dim txt As String
        If French Then
            txt = "Case 1 : Division selon Ut,Ut# ,Ut à gauche, basses aux extrémités"
            txt &= vbCrLf & "Case 2 : Division selon Ut,Ut# ,Ut à droite, basses aux extrémités"
            txt &= vbCrLf & "Case 3 : Division selon Ut,Ut# ,Ut à gauche, basses au centre"
            txt &= vbCrLf & "Case 4 : Division selon Ut,Ut# ,Ut à droite, basses au centre"
            txt &= vbCrLf & "Case 5 : Lineaire, basses à gauche"
            txt &= vbCrLf & "Case 6 : Linéaire, basses à droite"
            MsgBox(txt, MsgBoxStyle.OkOnly, "DISPOSITION DES TUYAUX")
        End If
        If Italian Then
            txt = "Caso 1 : Divisione secondo C, C#, C a sinistra estremità bassa"
            txt &= vbCrLf & "Caso 2 : Divisione secondo C, C#, C a destra estremità bassa"
            txt &= vbCrLf & "Caso 3 : Divisione secondo C, C#, C a sinistra al centro in basso"
            txt &= vbCrLf & "Caso 4 : Divisione secondo C, C#, C a destra al centro in basso"
            txt &= vbCrLf & "Caso 5 : Lineare, in basso a sinistra"
            txt &= vbCrLf & "Caso 6 : Lineare, in basso a destra"
            MsgBox(txt, MsgBoxStyle.OkOnly, "DISPOSIZIONE DELLE CANNE")
        End If
        If English Then
            txt = "Case 1 : C,C# divided,C left, bass outermost"
            txt &= vbCrLf & "Case 2 : C,C# divided,C right, bass outermost"
            txt &= vbCrLf & "Case 3 : C,C# divided,C left, bass innermost"
            txt &= vbCrLf & "Case 4 : C,C# divided,C right, bass innermost"
            txt &= vbCrLf & "Case 5 : Linear, bass on the left"
            txt &= vbCrLf & "Case 6 : Linear, bass on the right"
            MsgBox(txt, MsgBoxStyle.OkOnly, "PIPES LAYOUT")
        End If
    End Sub

    ''' <summary>
    ''' txt starts with vbCrLf, so the first line of the box is blank and the two instructions
    ''' follow it.
    ''' </summary>
    Private Sub help_SelectUnselectAStop(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSelectUnselectAStop.Click
        Dim txt As String
        If French Then
            txt = vbCrLf & "Pour ajouter un jeu à un clavier : click gauche"
            txt &= vbCrLf & "Pour enlever un jeu : click droit"
            MsgBox(txt, MsgBoxStyle.OkOnly, "AJOUTER / ENLEVER UN JEU")
        End If
        If Italian Then
            txt = vbCrLf & "Per aggiungere un registro alla tastiera: click pulsante sinistro del mouse"
            txt &= vbCrLf & "Per rimuovere un registro dalla tastiera: click pulsante destro del mouse"
            MsgBox(txt, MsgBoxStyle.OkOnly, "AGGIUNGERE / RIMUOVERE UN REGISTRO")
        End If
        If English Then
            txt = vbCrLf & "To set a stop : click left"
            txt &= vbCrLf & "To remove a stop : click right"
            MsgBox(txt, MsgBoxStyle.OkOnly, "Select /Unselect a stop")
        End If

    End Sub

    ''' <summary>
    ''' Shows how to merge pattern files to mix stops from several sample sets, in each selected
    ''' language. Like the previous handler, the text opens with a blank line.
    ''' </summary>
    Private Sub help_MixingStopsFromDifferentSamplesets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMixingStopsFromDifferentSamplesets.Click
        Dim txt As String
        If French Then
            txt = vbCrLf & "Pour mélanger 2 ou plusieurs sample-sets vous devez créer un nouveau fichier Pat."
            txt &= vbCrLf & "Ce fichier Pat réunit en un seul fichier les fichiers Pat des sample-sets requis."
            txt &= vbCrLf & "Cela se fait facilement avec le bloc-note (notepad) et de simples opérations copier/coller."
            txt &= vbCrLf & "Il faudra ensuite changer le numéro de certaines sections [Required] et [Rank], car deux sections ne doivent pas avoir le meme nom."
            txt &= vbCrLf & "L'ordre des sections n'a aucune importance."
            txt &= vbCrLf & "Si les orgues mixés ne sont pas au même diapason, vous devrez utiliser/ajouter/modifier les parametres Pitch36 et Pitch96."
            txt &= vbCrLf & "Sinon, l'ajout ou la modification des paramètres de Pich n'est pas nécéssaire."
            txt &= vbCrLf & "De même, pour équilibrer les niveaux, utilisez si besoin volume36/volume96 (unité= déciBel)."
            MsgBox(txt, MsgBoxStyle.OkOnly, "COMBINER DES JEUX DE DIFFERENTS SAMPLE-SETS")
        End If
        If Italian Then
            txt = vbCrLf & "Per miscelare due o più sample-sets è necessario creare un nuovo file Pat."
            txt &= vbCrLf & "questo file Pat riunisce in un unico file Pat i file dei sample-sets richiesti.."
            txt &= vbCrLf & "Questo viene fatto facilmente con blocco note (notepad) e semplici operazioni di copia / incolla."
            txt &= vbCrLf & "E' necessasrio modificare il numero delle sezioni [Required] e [Rank], perché le due sezioni non possono avere lo stesso nome."
            txt &= vbCrLf & "L'ordine delle sezioni non ha alcuna importanza."
            txt &= vbCrLf & "Se gli organi non sono allo stesso diapason, voi dovete utilizzare/aggiustare/modificare i parametri Pitch36 e Pitch96."
            txt &= vbCrLf & "altrimenti, l'aggiunta o la modifica delle impostazioni del Pich non è necessario."
            txt &= vbCrLf & "allo stesso modo, Per bilanciare i livelli, utilizzare se necessario volume36/volume96 (unità = decibel)."
            MsgBox(txt, MsgBoxStyle.OkOnly, "COMBINARE DEI REGISTRI DA DIFFERENTI SAMPLE-SETS")
        End If
        If English Then
            txt = vbCrLf & "To mix stops from several different sample-sets, you must create a new Pat file."
            txt &= vbCrLf & "This Pat file merges in a new files the pat files of the required sample-sets. "
            txt &= vbCrLf & "This is done easily with a text editor (notepad), only using Copy and Paste."
            txt &= vbCrLf & "Then you will have to change the number of some [Required] and [Rank] sections, because no sections can share the same name."
            txt &= vbCrLf & "The order of the sections is not important."
            txt &= vbCrLf & "If the mixed stops are not tuned at the same pitch, use/add/edit the Pitch36 & Pitch96 parameters."
            txt &= vbCrLf & "Otherwise adding/editing Pitch parameters is not required."
            txt &= vbCrLf & "To balance amplitude levek, use volume36/volume96 (unit= deciBel.)"
            MsgBox(txt, MsgBoxStyle.OkOnly, "MIXING STOPS FROM DIFFERENT SAMPLE-SETS")
        End If

    End Sub

    ''' <summary>
    ''' Shows what the short, medium and normal release settings mean, in each selected language.
    ''' </summary>
    Private Sub ShortMediumNormalReleaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuShortMediumNormalRelease.Click
        Dim txt As String
        If French Then
            txt = "L'attaque, la boucle infinie et le release (relachement) d'une note peuvent être contenus dans un seul fichier."
            txt &= vbCrLf & "Mais le release normal peut être écrit dans un fichier séparé, un sample-set peut aussi être multi-release."
            txt &= vbCrLf & "Chaque jeu peut donc avoir un ou plusieurs dossiers pour stocker les releases de ses notes ."
            txt &= vbCrLf & "On peut avoir ainsi des releases courts pour des notes courtes, des releases moyens pour des notes de durée moyenne"
            txt &= vbCrLf & "Ces informations doivent être écrites dans le fichier PAT décrivant le sample-set."
            txt &= vbCrLf & "Si on utilise le short et/ou medium release, il faut aussi indiquer en ms la durée maximum des notes."
            txt &= vbCrLf & "Les 3 boites à cocher sont en lecture seule, mais les durées short et medium sont changeables dans Fenverex."
            MsgBox(txt, MsgBoxStyle.OkOnly, "SHORT, MEDIUM, NORMAL RELEASE")
        End If
        If Italian Then
            txt = "L'attacco, il loop infinito e il rilascio (coda finale) di una nota può essere contenuto in un unico file."
            txt &= vbCrLf & "Ma il rilascio normale può trovarsi in un file separato, un sample-set può anche essere multi-release."
            txt &= vbCrLf & "Ogni registro può avere una o più cartelle dove contenere i rilasci delle sue note."
            txt &= vbCrLf & "Si può avere così dei rilasci brevi per brevi note, dei rilasci medi per le note di media durata."
            txt &= vbCrLf & "Queste informazioni devono essere scritte nel file PAT che descrive il sample-set."
            txt &= vbCrLf & "Se si utlizza il breve e/o medio rilascio, bisogna altrsì indicare in ms la durata massima delle note."
            txt &= vbCrLf & "Le tre caselle di controllo sono di sola lettura ma le durate corte o medie sono modificabili in Fenverex."
            MsgBox(txt, MsgBoxStyle.OkOnly, "RILASCIO CORTO, MEDIO, NORMALE")
        End If
        If English Then
            txt = "The attack, infinite loop and release of a note can be saved in a single udio file."
            txt &= vbCrLf & "But normal release can be written in a separate file, a sample-set may be also multi-release."
            txt &= vbCrLf & "So each stop may have several release folders :"
            txt &= vbCrLf & "a folder for short notes, a folder for medium duration notes, a folder for normal release"
            txt &= vbCrLf & "Such folders must be indicated in the PAT file describing the sample-set"
            txt &= vbCrLf & "Select some couplers, but only couplers relative to the manuals you have activated."
            txt &= vbCrLf & "When short and/or medium release are used, you must give the maximum durations of the notes, in ms.."
            txt &= vbCrLf & "The 3 check-boxes are read only, but the durations can be edited in Fenverex."
            MsgBox(txt, MsgBoxStyle.OkOnly, "SHORT, MEDIUM, NORMAL RELEASE")
        End If

    End Sub

    ''' <summary>
    ''' Raised when F1 is pressed while the unique ID box has focus. It shows a bare message box
    ''' with no title and no language choice.
    ''' </summary>
    Private Sub TextBoxUniqueID_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles TextBoxUniqueID.HelpRequested
        MsgBox("must be from 800000 to 899999")
    End Sub

#End Region

#Region "Short Medium"

    ''' <summary>
    ''' Checks the medium release duration when focus leaves the box, keeping only whole values from
    ''' 1 to 1999.
    ''' </summary>
    Private Sub TextBoxMediumDuration_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMediumDuration.Leave

        ' An empty box is accepted as is, so the user can leave the field blank without it being
        ' reset or refilled.
        If TextBoxMediumDuration.Text = "" Then Exit Sub
        Dim duration As Integer
        ' "1999.6" is rounded to 2000 and cleared.
        duration = Val(TextBoxMediumDuration.Text)
        ' Val reads only the leading numeric part of the text. For example, "150ms" gives 150 and
        ' is kept as typed, while "abc" gives 0 and "2500" gives 2500, and both are cleared.
        If duration < 1 Or duration > 1999 Then
            TextBoxMediumDuration.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Stores into Rank(activeRank) only when Val gives a value above 0 and below 2000.
    ''' Otherwise the rank keeps its previous duration. Clearing the box in the Leave handler raises
    ''' this event with Val("") = 0, so a rejected entry leaves the stored duration as it was.
    ''' </summary>
    Private Sub TextBoxMediumDuration_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMediumDuration.TextChanged
        Dim duration As Integer
        ' Runs on every keystroke. Typing "1500" passes through 1, 15, 150 and 1500, and each
        ' in-range step is written at once. Only the index activeRank is used here, unlike the
        ' stopRank lookup for the pipes layout, which also uses activeManual.
        duration = Val(TextBoxMediumDuration.Text)
        If duration > 0 And duration < 2000 Then
            Rank(activeRank).mediumDuration = duration
        End If

    End Sub

    ''' <summary>
    ''' Checks the short release duration when focus leaves the box, using the same 1 to 1999 range
    ''' as the medium one.
    ''' </summary>
    Private Sub TextBoxShortDuration_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxShortDuration.Leave

        If TextBoxShortDuration.Text = "" Then Exit Sub
        Dim duration As Integer
        ' As with the medium box, Val reads leading digits, and the Double is rounded when it is
        ' assigned to the Integer.
        duration = Val(TextBoxShortDuration.Text)
        If duration < 1 Or duration > 1999 Then
            TextBoxShortDuration.Text = ""
        End If

    End Sub

    Private Sub TextBoxShortDuration_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxShortDuration.TextChanged

    End Sub

    Private Sub CheckBoxEnclosurePage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEnclosurePage.CheckedChanged
        ' Each of these four check boxes drives exactly one allow flag, copied directly on every
        ' change with no other side effect.
        allowEnclosurePage = CheckBoxEnclosurePage.Checked
    End Sub

    Private Sub CheckBoxWindPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxWindPage.CheckedChanged
        allowWindPage = CheckBoxWindPage.Checked
    End Sub

    Private Sub CheckBoxKeyboardPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxKeyboardPage.CheckedChanged
        allowKeyboardPage = CheckBoxKeyboardPage.Checked
    End Sub

    Private Sub CheckBoxControlPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxControlPage.CheckedChanged
        allowControlPage = CheckBoxControlPage.Checked
    End Sub

#End Region

#Region "panel Parameters"

    Private Sub TrackBarGrid_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarGrid.Scroll
        ' The Scroll event is raised by mouse or keyboard movement of the track bar, not by
        ' setting Value in code. So Grid and the label change only through user interaction.
        Grid = TrackBarGrid.Value
        ' The grid is square, so one value fills both sides. For example, 10 gives "10 x 10".
        LabelGrid.Text = Grid.ToString & " x " & Grid.ToString
    End Sub

    'Click row and divisional styles
    Private Sub RadioButtonButtonID24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonGenButtonID24.CheckedChanged
        ' CheckedChanged fires both for the radio button being checked and for the one being
        ' unchecked. The guard lets only the newly checked button write the style.
        If RadioButtonGenButtonID24.Checked Then
            console.generalStyle = 24
        End If

    End Sub

    Private Sub RadioButtontoePISTON_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonGenToePISTON.CheckedChanged
        If RadioButtonGenToePISTON.Checked Then
            ' Both general style radio buttons write the same console.generalStyle, so whichever
            ' was checked last decides the style.
            console.generalStyle = 6
        End If
    End Sub

    Private Sub PictureToePiston_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxToePiston.Click
        ' Clicking the picture checks its radio button. That raises the radio button's
        ' CheckedChanged, so the style is set through one path whether the user clicks the image
        ' or the button.
        RadioButtonGenToePISTON.Checked = True
    End Sub

    Private Sub PictureBoxButtonRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxRound.Click
        RadioButtonGenButtonID24.Checked = True
    End Sub

    Private Sub PictureBoxDivRect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxDivRect.Click
        ' Checks the linked radio button, whose CheckedChanged handler then sets divisionalStyle.
        RadioButtonDivRect.Checked = True
    End Sub

    Private Sub PictureBoxDivRoundID28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxDivRound.Click
        RadioButtonDivRoundID28.Checked = True
    End Sub

    Private Sub RadioButtonDivRect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDivRect.CheckedChanged
        If RadioButtonDivRect.Checked Then
            ' divisionalStyle is a form field kept apart from console.generalStyle, so divisional
            ' and general buttons can use different styles.
            divisionalStyle = 1
        End If
    End Sub

    Private Sub RadioButtonDivRound_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDivRoundID28.CheckedChanged
        If RadioButtonDivRoundID28.Checked Then
            divisionalStyle = 28
        End If
    End Sub

    Private Sub TextBoxGenX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxGenX.TextChanged
        ' Val returns 0 for text with no leading number, so clearing the box moves the row start
        ' to 0. The value is taken on every keystroke, with no range check.
        console.generalsPosX = Val(TextBoxGenX.Text)
    End Sub

    Private Sub TextBoxGenY_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxGenY.Leave
        ' Leaving the box clamps the Y position to 40 below the screen height. For example, with
        ' screenH = 768, typing 800 stores 728 and rewrites the text to "728".
        If Val(TextBoxGenY.Text) > screenH - 40 Then
            console.generalsPosY = screenH - 40
            ' Rewriting the text raises TextBoxGenY_TextChanged, but 728 is not below 728, so that
            ' handler does not write again. The value stored on the line above is the one kept.
            TextBoxGenY.Text = (screenH - 40).ToString
        End If
    End Sub

    Private Sub TextBoxGenY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxGenY.TextChanged
        ' While typing, only values strictly below screenH - 40 are stored. Larger ones leave
        ' generalsPosY at its previous value until the Leave handler clamps it. Negative values
        ' pass this test.
        If Val(TextBoxGenY.Text) < screenH - 40 Then
            console.generalsPosY = Val(TextBoxGenY.Text)
        End If
    End Sub

    Private Sub PictureBoxLabel01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxLabel01.Click
        ' The label style picture boxes act as a manual radio group. Each handler sets labelstyle,
        ' gives the clicked box a Fixed3D border and sets the other four to None, so only one box
        ' shows as selected.
        labelstyle = 39
        PictureBoxLabel01.BorderStyle = BorderStyle.Fixed3D
        PictureBoxLabel2.BorderStyle = BorderStyle.None
        PictureBoxLabel03.BorderStyle = BorderStyle.None
        PictureBoxLabel4.BorderStyle = BorderStyle.None
        PictureBoxLabel5.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBoxLabel03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxLabel03.Click
        labelstyle = 41
        PictureBoxLabel01.BorderStyle = BorderStyle.None
        PictureBoxLabel2.BorderStyle = BorderStyle.None
        PictureBoxLabel03.BorderStyle = BorderStyle.Fixed3D
        PictureBoxLabel4.BorderStyle = BorderStyle.None
        PictureBoxLabel5.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBoxLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxLabel2.Click
        labelstyle = 5
        PictureBoxLabel01.BorderStyle = BorderStyle.None
        PictureBoxLabel2.BorderStyle = BorderStyle.Fixed3D
        PictureBoxLabel03.BorderStyle = BorderStyle.None
        PictureBoxLabel4.BorderStyle = BorderStyle.None
        PictureBoxLabel5.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBoxLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxLabel4.Click
        labelstyle = 44
        PictureBoxLabel01.BorderStyle = BorderStyle.None
        PictureBoxLabel2.BorderStyle = BorderStyle.None
        PictureBoxLabel03.BorderStyle = BorderStyle.None
        PictureBoxLabel4.BorderStyle = BorderStyle.Fixed3D
        PictureBoxLabel5.BorderStyle = BorderStyle.None
    End Sub

#End Region

End Class
