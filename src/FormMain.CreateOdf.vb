' Builds a Hauptwerk custom organ definition as XML text in FormODF.RTB when Button_create_ODF is
' clicked. The sections go in a fixed order: header and general data, required packages, display
' pages, divisions, couplers, control styles and labels, enclosures, ranks, stopranks and stops.
' Helper routines are called between the inline appends to that one text, so the order of calls
' sets the order of the document. The checked cells of structures.stopRank drive the rank,
' stoprank and stop passes, while the Add checkboxes and the noise flags choose the optional
' parts. At the end the text is copied to ODF_Buffer and the save controls are enabled, unless
' structures.allowCustomSamplesetODF is false.
Option Strict Off
Option Explicit On

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub CREATE_ODF_(ByVal sender As Object, ByVal e As EventArgs) Handles Button_create_ODF.Click
        ' index serves twice: first as the loop counter over required packages, then as the
        ' per-manual stop counter in the stop pass; man is used only by the enclosure loop.
        Dim index As Integer
        Dim man As Integer

        ' Both forms are disposed before the rebuild, and the RTB text is then assigned fresh from
        ' the XML header, so nothing from an earlier run is carried into the new document.
        FastControl.Dispose()

        FormODF.Dispose()

        ' Edit and Save turn IndianRed and are repainted at once with Refresh, because the handler
        ' holds the UI thread until its first DoEvents; they turn LightGreen only after the
        ' closing Hauptwerk tag is written.
        Button_Edit_ODF.BackColor = Color.IndianRed
        Button_Edit_ODF.Refresh()
        Button_Save_ODF.BackColor = Color.IndianRed
        Button_Save_ODF.Refresh()

        'PROGRESS BAR PARAMETERS

        rankID = 1

        'initial calculus of xy
        Call compute_All_XY_Positions()

        Call Activer_progressbar()
        ' This run adds 12 to 16 to the bar, depending on how many optional keyboards are checked.
        ' Maximum must leave room for that above the value Activer_progressbar starts from.
        ProgressBar.Value = ProgressBar.Value + 2
        'ODF CREATION STARTED BY HEADERS
        FormODF.RTB.Text = "<?xml version=""1.0"" encoding=""UTF-8""?>"
        ' The root Hauptwerk element opened here stays open through every list below and is closed
        ' only after the stop list.
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<Hauptwerk FileFormat = ""CustomOrgan"" FileFormatVersion = ""4.0"">"
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<!-- version interne : Fenverex 2016-" & version & "-->"
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<!-- copyright : " & My.Application.Info.Copyright & "-->"

        'write general
        Call write_general()
        ProgressBar.Value = ProgressBar.Value + 1
        ' DoEvents after each progress step lets the form repaint the bar while the long string
        ' building continues.
        Application.DoEvents()

        'write section requiredinstallationpackage
        FormODF.RTB.Text = FormODF.RTB.Text & "<ObjectList ObjectType = ""requiredinstallationpackage"">"
        ' The r02 resource comes first inside the list; with requiredCount at 0 the loop does not
        ' run and the list holds only that resource.
        FormODF.RTB.Text = FormODF.RTB.Text & My.Resources.Resources.r02_required
        For index = 0 To requiredCount - 1
            Call write_required(index)
        Next index
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"

        'write sections general_labels custom_display_page

        Call write_custom_display_page()

        '---------------------------------------------------------
        '               WRITING DIVISIONS
        '---------------------------------------------------------

        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<ObjectList ObjectType = ""division"">"


        'PEDALE
        If CheckBox_Add_Pedal.Checked Then
            ' The pedal division uses pedalStyle while the manual divisions use kbdStyle; Great is
            ' the only division written without a checkbox, so the division list is never empty.
            Call write_division(Pedal, "PEDAL", "PEDAL", structures.console.pedalStyle, 550)
            ProgressBar.Value = ProgressBar.Value + 1
            Application.DoEvents()
        End If

        'GREAT
        Call write_division(Great, "GREAT", "Great", structures.console.kbdStyle, 240)
        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()

        'SWELL
        If CheckBox_Add_Swell.Checked Then
            Call write_division(Swell, "SWELL", "Swell", structures.console.kbdStyle, 160)
            ProgressBar.Value = ProgressBar.Value + 1
            Application.DoEvents()
        End If

        'POSITIV
        If CheckBox_Add_Positive.Checked Then
            Call write_division(Positive, "POSITIVE", "Posit", structures.console.kbdStyle, 320)
            ProgressBar.Value = ProgressBar.Value + 1
            Application.DoEvents()
        End If

        'CHOIR
        If CheckBox_Add_Choir.Checked Then
            Call write_division(choir, "CHOIR", "Choir", structures.console.kbdStyle, 80)
            ProgressBar.Value = ProgressBar.Value + 1
            Application.DoEvents()
        End If

        'BLOWER NOISE
        If blowerNoiseWanted Then FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.BlowerNoiseDivision

        ' The blower noise division, like the blower rank and blower stop later, depends on
        ' blowerNoiseWanted, so all three are written together or none is.
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"

        '---------------------------------------------------------
        '               WRITING COUPLERS
        '---------------------------------------------------------
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<ObjectList ObjectType=""coupler"">"
        ' couplerCount is set to zero on every run before write_couplers, so a second click starts
        ' counting couplers from zero again.
        couplerCount = 0
        Call write_couplers()
        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"


        '---------------------------------------------------------
        '               WRITING MISCELLANEOUS
        '---------------------------------------------------------

        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.r08_custom_manual
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.r10_Hwk_old_pedal_style
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"
        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()


        '---------------------------------------------------------
        '               WRITING CUSTOM DISPLAY_CONTROLSTYLE
        '---------------------------------------------------------
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<ObjectList ObjectType = ""customdisplaycontrolstyle"">"

        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.r12_custom_control1
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.button03_15x15
        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()
        '15x15 pour tantals et seeshaw 

        '20x20 pour tutti (type 2) et postettes (AddStopControlGroup)
        '15x30 pour combinaison buttons
        Call write_custom_display_control_ID_2(structures.knobSelectedStyle)
        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()
        '31x30 pour controls rond sauf crescendo (perdu), 

        '---------------------------------------------------------
        '               WRITING CONTROLS (TABS)
        '---------------------------------------------------------

        Call write_custom_display_Tabs()

        'write labels
        Call write_custom_display_labels()

        FormODF.RTB.Text = FormODF.RTB.Text & My.Resources.Resources.r14_exp_pedal
        FormODF.RTB.Text = FormODF.RTB.Text & My.Resources.Resources.r15_custom_control4
        FormODF.RTB.Text = FormODF.RTB.Text & My.Resources.Resources.r17_toe_piston

        '31x30 pour crescendo bouton
        FormODF.RTB.Text = FormODF.RTB.Text & My.Resources.Resources.button01_31x30
        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()

        FormODF.RTB.Text = FormODF.RTB.Text & My.Resources.Resources.r16_custom_label
        FormODF.RTB.Text = FormODF.RTB.Text & My.Resources.Resources.Label04_ID44
        FormODF.RTB.Text = FormODF.RTB.Text & My.Resources.Resources.Label05_ID45


        ' Everything from r12_custom_control1 through Label05_ID45, including the tab and label
        ' routines, lands inside the one customdisplaycontrolstyle list closed here.
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"

        'ecrite sous la method write_labels
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<ObjectList ObjectType=""customdisplaylabel"">"
        ' write_labels fills its own customdisplaylabel list, separate from the label resources
        ' written into the control style list above.
        Call write_labels()
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"

        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()

        'ENCLOSURES
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<ObjectList ObjectType = ""enclosure"">"
        For man = 0 To structures.nbr_of_manuals - 1
            ' An enclosure is written only for a manual flagged need_SwellBox, and it is passed
            ' that manual's index; with no manual flagged the enclosure list is empty.
            If structures.manual(man).need_SwellBox Then
                Call write_enclosure(man)
            End If
        Next man
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"
        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()

        'TREMULANT
        Call search_tremulant()
        ProgressBar.Value = ProgressBar.Value + 1
        Application.DoEvents()

        '---------------------------------------------------------
        '               WRITING RANKS
        '---------------------------------------------------------
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<ObjectList ObjectType=""rank"">"

        Dim rankNbr As Integer
        ' rankcount is reset to zero here, so rank numbers restart at 1 on every run rather than
        ' following the previous one.
        rankcount = 0
        'write each rank whose box is checked
        For manID = 0 To structures.nbr_of_manuals - 1

            For rankNbr = 0 To structures.nbr_Of_Ranks - 1
                'si la case ranck ucecked, on conserve le rank
                If structures.stopRank(manID, rankNbr).boxChecked Then
                    ' DoEvents runs once per checked rank, keeping the window responsive through
                    ' the longest loop.
                    System.Windows.Forms.Application.DoEvents()
                    ' The rank number is passed through Val, which reads only a leading number, so
                    ' "12abc" gives 12 and text with no leading digits gives 0.
                    rankcount += 1
                    ' Ranks are numbered from 1 across all manuals. If manual 0 checks ranks 2 and
                    ' 5 and manual 1 checks rank 2, they get 1, 2 and 3, so a rank checked on two
                    ' manuals is written twice.
                    Call write_rank(rankcount, structures.Rank(rankNbr).rankName, Val(structures.Rank(rankNbr).rankNumber), manID, rankNbr)
                End If
            Next rankNbr
        Next manID

        'keyboard action noise
        If KeyActionNoiseWanted Then FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.KeyActionNoiseRank
        'stop action noise
        If StopActionNoiseWanted Then FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.StopActionNoise
        'blower noise
        If blowerNoiseWanted Then FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.BlowerNoiseRank

        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"

        '---------------------------------------------------------
        '               WRITING STOPRANKS
        '---------------------------------------------------------
        rankID = 1
        ' This pass visits the checked cells of stopRank in the same manual-then-rank order as the
        ' rank pass; the label is rankID, a space and the rank name, so with rankID 1 and name
        ' Principal it is "1 Principal".
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<ObjectList ObjectType = ""stoprank"">"
        For manID = 0 To structures.nbr_of_manuals - 1
            For rankNbr = 0 To structures.nbr_Of_Ranks - 1
                If structures.stopRank(manID, rankNbr).boxChecked Then
                    Call write_stop_rank(manID, rankNbr, CStr(rankID) & " " & structures.Rank(rankNbr).rankName)
                End If
            Next rankNbr
        Next manID
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"

        '---------------------------------------------------------
        '               WRITING STOPS
        '---------------------------------------------------------
        rankID = 1
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "<ObjectList ObjectType = ""stop"">"
        'write new stops and corresponding set of stopranks
        For manID = 0 To structures.nbr_of_manuals - 1
            ' index restarts at 0 for each manual, so stops are numbered per manual: if manual 0
            ' checks ranks 2 and 5 and manual 1 checks rank 2, they get 1, 2 and 1.
            index = 0
            For rankNbr = 0 To structures.nbr_Of_Ranks - 1
                If structures.stopRank(manID, rankNbr).boxChecked Then
                    index = index + 1
                    Call write_stop(manID, rankNbr, index)
                End If
            Next rankNbr
        Next manID
        ' The blower noise stop is placed after all rank-based stops, still inside the stop list.
        If blowerNoiseWanted Then FormODF.RTB.Text = FormODF.RTB.Text & vbLf & My.Resources.Resources.BlowerNoiseStop

        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</ObjectList>"
        ' With the root closed, RTB now holds the complete document.
        FormODF.RTB.Text = FormODF.RTB.Text & vbLf & "</Hauptwerk>"

        Button_Edit_ODF.BackColor = Color.LightGreen
        Button_Save_ODF.BackColor = Color.LightGreen
        Button_Edit_ODF.Enabled = True
        Button_Save_ODF.Enabled = True
        Menu_Save_Custom_Organ_Settings.Enabled = True
        ' The full text is copied to ODF_Buffer before the registration check, and that check
        ' empties the buffer again when saving is not allowed.
        ODF_Buffer = FormODF.RTB.Text

        ' When saving is not allowed, the whole RTB text is replaced by one message, in French or
        ' English according to structures.French. Save is disabled on both forms, while Edit and
        ' Menu_Save_Custom_Organ_Settings stay enabled.
        If Not structures.allowCustomSamplesetODF Then

            If structures.French Then
                FormODF.RTB.Text = "DESOLÉ MAIS SEULE LA VERSION ENREGISTREÉ PERMET DE SAUVER L'ODF DE CET ORGUE."
            Else
                FormODF.RTB.Text = "SORRY BUT WITH THIS UNREGISTRED VERSION YOU CANNOT CREATE THE ODF OF THIS ORGAN"
            End If

            ODF_Buffer = ""
            Button_Save_ODF.Enabled = False
            FormODF.Button_Save_ODF.Enabled = False
        End If


    End Sub

End Class
