Imports System.Xml.Linq
Imports Ralvolia

Public Class CodfTests

    ''' <summary>
    ''' Every use of this property in the class is inside ProgramHost.OnUi, so the form and its RTB
    ''' are only touched on the UI thread. The RTB holds the text that Create writes.
    ''' </summary>
    Private Shared ReadOnly Property Odf As FormODF
        Get
            Return Global.Ralvolia.My.MyProject.Forms.FormODF
        End Get
    End Property

    ''' <summary>Unticks then ticks (or the reverse), so the box's own handler runs.</summary>
    Private Shared Sub SetBox(ByVal box As CheckBox, ByVal value As Boolean)
        ' Assigning the value a box already has raises no change event, so the box is flipped
        ' first. A ticked box set to True goes False and then True, and its handler runs on both
        ' changes.
        box.Checked = Not value
        box.Checked = value
    End Sub

    ''' <summary>Organ name and unique ID typed, one stop ticked on the Great, then Create.</summary>
    Private Shared Sub CreateWithOneGreatStop(ByVal organName As String, ByVal id As String)
        ProgramHost.OnUi(Sub()
                             Dim m = ProgramHost.Main
                             m.TextBoxOrganName.Text = organName
                             m.TextBoxUniqueID.Text = id
                             ' Typing does not move the focus, so the ID box's leave handling is
                             ' raised by hand, as when a user moves on, before Create reads the
                             ' ID.
                             ProgramHost.Raise(m.TextBoxUniqueID, "OnLeave")
                             ' The Great is chosen before the click so that cb01's stop is ticked
                             ' on that manual. ProgramHost.Click raises the box's own mouse
                             ' events, not PerformClick.
                             m.RadioButtonGreat.Checked = True
                             ProgramHost.Click(m.cb01)
                             m.Button_create_ODF.PerformClick()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Builds a Great and Swell organ from the default template, creates the file and parses it. It
    ''' checks the general values, divisions, couplers, enclosure and each ticked stop's rank, and
    ''' that every style and rank reference is defined; then it runs once more with the Great
    ''' unticked.
    ''' </summary>
    <Fact>
    Public Sub CreateWritesTheDivisionsRanksStopsAndCouplersSetAndEveryReferenceIsDefined()
        Dim ticked As Integer = ProgramHost.OnUi(
            Function()
                Dim m = ProgramHost.Main
                Dim division = Global.Ralvolia.My.MyProject.Forms.FormDivision
                ' The template gives a known start, and each manual box goes through SetBox so its
                ' handler runs even when the box already holds the wanted state.
                m.MenuOpenDefaultTemplate.PerformClick()
                SetBox(m.CheckBox_Add_Pedal, False)
                SetBox(m.CheckBox_Add_Great, True)
                SetBox(m.CheckBox_Add_Swell, True)
                SetBox(m.CheckBox_Add_Positive, False)
                SetBox(m.CheckBox_Add_Choir, False)
                ' These FormDivision settings are read back from the first division element, the
                ' Great: 3.5 for the wind volume and 100 for the key action noise rank.
                division.RadioButtonGreat.Checked = True
                division.TextBoxCubed.Text = "3.5"
                SetBox(division.CheckBoxKeyAction, True)
                SetBox(division.CheckBoxStopAction, True)
                SetBox(division.CheckBoxBlowerNoise, True)
                m.NumericScreenw.Value = 1280
                m.NumericScreenH.Value = 800
                SetBox(m.CheckBoxLockScreenSize, True)

                m.RadioButtonGreat.Checked = True
                ProgramHost.Click(m.cb01)
                ' Worked value: with octave up, note 36's tuning is read back as 1230, which is 30
                ' plus the 1200 of one octave counted at 100 per semitone.
                m.TextBoxPitch36.Text = "30"
                m.RadioButtonOctaveUp.Checked = True
                m.RadioButtonSwell.Checked = True
                ProgramHost.Click(m.cb03)
                ' The enclosure and coupler boxes are set after the Swell stop is ticked. The file
                ' must then hold enclosure code 3 on the Swell flute rank and coupler codes 1110
                ' and 1111.
                m.CheckBoxIsEnclosed.Checked = True
                m.CheckBoxCoupler16.Checked = True
                m.CheckBoxCoupler17.Checked = True
                m.TextBoxUniqueID.Text = "812345"
                ProgramHost.Raise(m.TextBoxUniqueID, "OnLeave")
                m.Button_create_ODF.PerformClick()
                ' Unticked again so that the one program instance shared by all tests does not
                ' keep the locked size.
                m.CheckBoxLockScreenSize.Checked = False
                ' Counts the ticked slots over five manual indexes of 90 ranks each, read right
                ' after Create. The rank, stoprank and stop counts below are checked against this
                ' number, not a fixed one.
                Return Enumerable.Range(0, 5).Sum(Function(j) Enumerable.Range(0, 90).Count(Function(r) structures.stopRank(j, r).boxChecked))
            End Function)
        ' Parse throws, and so fails the test, if the generated text is not well-formed XML.
        Dim doc As XDocument = XDocument.Parse(ProgramHost.OnUi(Function() Odf.RTB.Text))
        ' Gives the text of the field child of each parent element, in document order. A missing
        ' child gives Nothing, so the list keeps one entry per parent.
        Dim values = Function(parent As String, field As String) doc.Descendants(parent).Select(Function(x) CStr(x.Element(field))).ToList()

        Assert.Equal("Hauptwerk", doc.Root.Name.LocalName)
        Dim general As XElement = doc.Descendants("_General").Single()
        Assert.Equal("812345", CStr(general.Element("UniqueOrganID")))
        Assert.Equal("1280", CStr(general.Element("CustomDisplay_ConsoleWidthPixels")))
        Assert.Equal("800", CStr(general.Element("CustomDisplay_ConsoleHeightPixels")))
        ' One division per active manual (Great, Swell) and the blower's.
        Assert.Equal({"1", "2", "5"}, values("division", "DivisionCode"))
        Dim great As XElement = doc.Descendants("division").First()
        Assert.Equal("3.5", CStr(great.Element("WindModel_TotalResrvrAndWndchstVolMetresCubed")))
        Assert.Equal("100", CStr(great.Element("PercussiveEngagingKeyActionNoise_RankID")))
        Assert.Contains("1110", values("coupler", "CouplerCode"))
        Assert.Contains("1111", values("coupler", "CouplerCode"))
        Assert.Equal({"3"}, values("enclosure", "EnclosureCode"))

        ' One rank, stoprank and stop per ticked stop, with the values set for it.
        Assert.Equal(ticked, doc.Descendants("rank").Count(Function(r) CInt(r.Element("RankID")) < 100))
        Assert.Equal(ticked, doc.Descendants("stoprank").Count())
        Assert.Equal(ticked + 1, doc.Descendants("stop").Count())
        ' Single fails the test when the stoprank name is missing or repeated. The stop it names
        ' must exist, and its RankID must match exactly one rank.
        Dim rankOf = Function(stopName As String)
                         Dim sr As XElement = doc.Descendants("stoprank").Single(Function(x) CStr(x.Element("Name")) = stopName)
                         Assert.Contains(CStr(sr.Element("StopCode")), values("stop", "StopCode"))
                         Return doc.Descendants("rank").Single(Function(r) CStr(r.Element("RankID")) = CStr(sr.Element("RankID")))
                     End Function
        Dim bourdon As XElement = rankOf("Great_Bourdon 16")
        ' Nothing in this test sets the level, so the -4 is the value the default template gives
        ' this rank.
        Assert.Equal("-4", CStr(bourdon.Element("Amp_PipeMIDINoteNum036_LevelAdjustDecibels")))
        Assert.Equal("1230", CStr(bourdon.Element("Pitch_PipeMIDINoteNum036_TuningAdjustPercentSemitones")))
        Assert.Equal("Bourdon16", CStr(bourdon.Element("Samples_MainSampleFileFolder")))
        Dim flute As XElement = rankOf("Swell_Flute 4")
        Assert.Equal("3", CStr(flute.Element("Encl_EnclosureCode")))
        Assert.Equal("Flute4\release-medium", CStr(flute.Element("Samples_MediumNoteReleaseSampleFileFolderIfAny")))
        Assert.Equal("400", CStr(flute.Element("Samples_MaxNoteTimeMsForMediumNoteReleaseSamplesIfAny")))

        ' Every control style, keyboard style and rank the file refers to is defined in it.
        Dim refs = Function(suffix As String, definedIn As String) doc.Descendants().Where(Function(x) x.Name.LocalName.EndsWith(suffix) AndAlso Not x.HasElements AndAlso x.Value <> "" AndAlso x.Parent.Name.LocalName <> definedIn).Select(Function(x) x.Value).Distinct()
        Dim controlStyles = values("customdisplaycontrolstyle", "ControlStyleID")
        Assert.All(refs("ControlStyleID", "customdisplaycontrolstyle"), Sub(id) Assert.Contains(id, controlStyles))
        Dim keyboardStyles = values("customdisplaykeyboardstyle", "KeyboardStyleID")
        Assert.All(refs("KeyboardStyleID", "customdisplaykeyboardstyle"), Sub(id) Assert.Contains(id, keyboardStyles))
        Dim rankIDs = values("rank", "RankID")
        Assert.All(refs("RankID", "rank"), Sub(id) Assert.Contains(id, rankIDs))

        ' With the Great unticked and no stop, the Great division is still written, and the bar
        ' has room for its step.
        Dim bare As String = ProgramHost.OnUi(Function()
                                                  ProgramHost.Main.MenuOpenDefaultTemplate.PerformClick()
                                                  SetBox(ProgramHost.Main.CheckBox_Add_Great, False)
                                                  ProgramHost.Main.Button_create_ODF.PerformClick()
                                                  ' The Great is ticked again so that later tests
                                                  ' start with it on.
                                                  SetBox(ProgramHost.Main.CheckBox_Add_Great, True)
                                                  Return Odf.RTB.Text
                                              End Function)
        Assert.Contains("1", XDocument.Parse(bare).Descendants("division").Select(Function(x) CStr(x.Element("DivisionCode"))))
    End Sub

    ''' <summary>
    ''' Creates from the St Anne template, finds the first stoprank in the edit window and undoes an
    ''' edit there. It then saves through the main window, saves an edit from the edit window, and
    ''' checks that the earlier file is kept with _back appended.
    ''' </summary>
    <Fact>
    Public Sub TheCodfWindowShowsFindsAndUndoesAndSaveKeepsTheEarlierFileAsBack()
        ' HostFolders picks the folders in FormPaths only on its first call and returns the same
        ' root after that, so files from earlier tests may already be here.
        Dim custom As String = Path.Combine(ProgramHost.HostFolders(), "CustomOrganDefinitions")
        ProgramHost.OnUi(Sub() ProgramHost.Main.MenuOpenStAnneMoseleyTemplate.PerformClick())
        CreateWithOneGreatStop("Codf Save", "854321")
        Dim created As String = ProgramHost.OnUi(Function() Odf.RTB.Text)
        Assert.StartsWith("<?xml", created)

        Dim found = ProgramHost.OnUi(Function()
                                         ProgramHost.Main.Button_Edit_ODF.PerformClick()
                                         Odf.RadioFindStopRank.Checked = True
                                         Odf.ButtonFind.PerformClick()
                                         ' The visibility and caret are taken right after Find,
                                         ' before the text is replaced and undone. Find must
                                         ' select from the first <stoprank>.
                                         Dim result = Tuple.Create(Odf.Visible, Odf.RTB.SelectionStart)
                                         Odf.RTB.Text = "edited"
                                         ' A single undo must bring back the whole created text,
                                         ' as checked below.
                                         Odf.ButtonUndo.PerformClick()
                                         Return result
                                     End Function)
        Assert.True(found.Item1)
        Assert.Equal(created.IndexOf("<stoprank>"), found.Item2)
        Assert.Equal(created, ProgramHost.OnUi(Function() Odf.RTB.Text))

        ' Main window's Save; the folder dialog shows only while ODF_Path is not a folder yet.
        ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.Button_Save_ODF.PerformClick(), Sub(dialog) ProgramHost.ChooseFolderOrPressOk(dialog, custom))
        ' The saved name is the organ name, then the ID in brackets, then the Hauptwerk custom
        ' organ extension.
        Dim saved As String = Path.Combine(custom, "Codf Save-(854321).CustomOrgan_Hauptwerk_xml")
        Assert.Equal("854321", CStr(XDocument.Load(saved).Descendants("UniqueOrganID").Single()))

        ' An edit saved from the CODF window; the earlier file becomes _back.
        Dim edited As String = created.Replace("<Name>Codf Save</Name>", "<Name>Codf Saved</Name>")
        ProgramHost.OnUi(Sub() Odf.RTB.Text = edited)
        ' The save from the edit window is answered with OK. Afterwards the window must be hidden
        ' and ODF_Buffer must hold the edited text.
        ProgramHost.AnswerDialogs(Sub() Odf.Button_Save_ODF.PerformClick(), AddressOf ProgramHost.PressOk)
        Assert.Contains("<Name>Codf Saved</Name>", File.ReadAllText(saved))
        Assert.Contains("<Name>Codf Save</Name>", File.ReadAllText(saved & "_back"))
        Assert.False(ProgramHost.OnUi(Function() Odf.Visible))
        Assert.Equal(edited, ProgramHost.OnUi(Function() ProgramHost.Main.ODF_Buffer))
    End Sub

    ''' <summary>
    ''' The refusal lasts until the program starts again (only check_if_registred sets
    ''' allowCustomSamplesetODF back), so the test ends with a new start, as StartTests does.
    ''' </summary>
    <Fact>
    Public Sub UnregisteredAPatternRequiringAnotherPackageGivesSorryAndNoSaveUntilTheNextStart()
        Dim custom As String = Path.Combine(ProgramHost.HostFolders(), "CustomOrganDefinitions")
        Dim pat As String = Path.Combine(Path.GetTempPath(), "Other-" & Guid.NewGuid().ToString("N") & ".Pat")
        ' The pattern requires package 2000, and its rank uses sample set 002000. No licence is
        ' registered in this run, so Create must refuse.
        File.WriteAllText(pat, "[required01]" & vbLf & "PackageID=2000" & vbLf & "[rank01]" & vbLf & "rankName=Gamba 8" & vbLf & "sampleSet=002000" & vbLf)
        ProgramHost.AnswerDialogs(Sub() ProgramHost.Main.MenuOpenPersonalTemplate.PerformClick(), Sub(d) ProgramHost.TypeFileName(d, pat))
        CreateWithOneGreatStop("Codf Refused", "876543")

        ' The refusal shows in the text in place of XML, leaves the buffer empty and disables both
        ' Save buttons. Clicking one anyway must write no file with the ID.
        Assert.StartsWith("SORRY", ProgramHost.OnUi(Function() Odf.RTB.Text))
        Assert.Equal("", ProgramHost.OnUi(Function() ProgramHost.Main.ODF_Buffer))
        Assert.False(ProgramHost.OnUi(Function() ProgramHost.Main.Button_Save_ODF.Enabled OrElse Odf.Button_Save_ODF.Enabled))
        ProgramHost.OnUi(Sub() ProgramHost.Main.Button_Save_ODF.PerformClick())
        Assert.Empty(Directory.GetFiles(custom, "*876543*"))

        Assert.True(ProgramHost.OnUi(Function() ProgramHost.NewStart(Function(second) structures.allowCustomSamplesetODF)))
    End Sub

End Class
