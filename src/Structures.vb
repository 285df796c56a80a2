Module structures

    Public Structure structureConsole
        Dim nbrOfGenerals As Int32
        Dim generalsPosX As Int32
        Dim generalsPosX2 As Int32
        Dim generalsPosY As Int32

        Dim pedalStyle As Int32 ' in the list of available pedal styles
        Dim kbdStyle As Int32 ' in the list of available kbds styles
        Dim generalStyle As Int32 'in the list of available tremulant styles
    End Structure

    Public Structure StructureRank
        Dim sampleSet As String
        Dim rankFolder As String
        Dim rankNumber As String
        Dim rankName As String
        Dim stopColor As Color
        '
        Dim withSeparateNormalRelease As String
        Dim NormalReleaseFolder As String
        Dim withSeparateMediumRelease As String
        Dim mediumReleaseFolder As String
        Dim mediumDuration As String
        Dim withSeparateShortRelease As String
        Dim shortReleaseFolder As String
        Dim shortDuration As String
        '
        Dim isEnclosed As Boolean
        Dim isPercussive As Boolean
        Dim truncationMode As Int16
        Dim reverbTail As String ' duration of release for the rank
        '
        Dim harmo36dB As Int32
        Dim harmo96dB As Int32
        Dim harmo36Wind As Int32
        Dim harmo96Wind As Int32
        Dim harmo36Trem As Int32
        Dim harmo96Trem As Int32
    End Structure


    Public Structure StructureManual
        Dim name As String
        Dim x As Int32
        Dim y As Int32
        Dim forcedX As Int32    'if > 0 then the keyboard is placed at forcedX value and y is ignored
        Dim forcedY As Int32
        Dim is_Actived As Boolean
        Dim numberOfKeys As Int32 '61 , 49 etc...
        Dim controlStyleID As Int32  ' 1 for painted knobs, 2 for painted squares, etc....
        Dim need_Tremulant_Knob As Boolean
        Dim tremID As Int32
        Dim tremulantFreq As Int32
        Dim tremulantAmpl As Int32
        Dim Color As Color
        Dim Has_Stops As Boolean 'used for mainworks & choir but not for the second clavier of the swell organ
        Dim numberOfStops As Int32
        Dim labelPosX As Int32
        Dim labelPosY As Int32
        Dim labelForcedX As Int32    'if > 0 then label is placed at labelForcedX value and labelPosY is ignored
        Dim labelForcedY As Int32
        Dim labelControlStyleID As Int32
        Dim knobsStartPosX As Int32
        Dim numberOfDivisionals As Int32 '0, 2 , 5 or 7
        Dim divisionalsPosY As Int32 'x position of the 7 first divisionals knobs
        Dim divisionalsPosX1 As Int32
        Dim divisionalsPosX2 As Int32
        Dim drawstopPosY As Int32
        Dim need_SwellBox As Boolean ' true if a swell box is to be added to the panel for the manual.
        Dim swellBoxX As Int32
        Dim swellBoxY As Int32
        Dim swellBoxForcedX As Int32
        Dim swellBoxForcedY As Int32
        Dim swellboxControlStyleID As Int32
        Dim windEnabled As String
        Dim volMetresCubed As String
        Dim areaMetresSquared As String
        Dim dampingCoeff As String
        Dim pressureDrop As String
        Dim flowRateDiv As String
    End Structure

    Public Structure StructureTremulant
        Dim displayedName As String
        Dim manual As Int32
        Dim code As Int32
        Dim x As Int32
        Dim y As Int32
        Dim forcedX As Int32
        Dim forcedY As Int32
        Dim controlStyleID As Int32
    End Structure

    Public Structure structureStopKnob
        Dim displayedName As String
        Dim x As Int32
        Dim y As Int32
        Dim forcedX As Int32    'if > 0 then is placed at forcedX value and y is ignored
        Dim forcedY As Int32    'if > 0 then is placed at forcedY value and y is ignored
        Dim controlStyleID As Int32   'to change the knobs set model for the console
    End Structure

    Public Structure structureStop_Rank    ' it is used for storing the structure in file
        Dim displayedName As String   'this name appears on the knob (bouton).
        Dim boxChecked As Boolean
        Dim swellBoxModel As Int32 ' idx of the enclosure type
        Dim isStereo As Boolean
        Dim pipesLayout As Int32   'Single, Double harmonics, Triple harmonics (for mixture stops)
        Dim volume36 As Int32
        Dim volume96 As Int32
        Dim pitch36 As Int32
        Dim pitch96 As Int32
        Dim isTremulated As Boolean
        Dim isPercu As Boolean
        Dim tremulantID As Int16
        Dim tremulantModel As Int16
        Dim tremulantFile As String
        Dim transpo As Int32
        Dim enclosure As Int32 ' idx in the rank.swell.array
        Dim reverbTail As Int32 ' idx in the rank.reverberation.array
        Dim truncationMode As Int16 ' 0 original, 1 looped, 2 crossfade, 3 PingPong)
        Dim FlowRate As Int32  '(x0, /2 , /3, /4 )
    End Structure

    Public Structure structureSwellBox
        Dim EnclosureCode As Int32
        Dim closed36_OverallAttnDb As Int32
        Dim closed36_MaxFreqHz As Int32
        Dim closed36_MinFreqHz As Int32
        Dim Closed36_ExtraAttnAtMinDb As Int32
        Dim open36_MaxFreqHz As Int32
        Dim open36_MinFreqHz As Int32
        Dim Closed96_OverallAttnDb As Int32
        Dim closed96_MaxFreqHz As Int32
        Dim closed96_MinFreqHz As Int32
        Dim closed96_ExtraAttnAtMinDb As Int32
        Dim open96_MaxFreqHz As Int32
        Dim open96_MinFreqHz As Int32
    End Structure

    Public Structure structureZone
        Dim x As Int32
        Dim y As Int32
        Dim w As Int32
        Dim h As Int32
        Dim gapX As Int32
        Dim gapY As Int32
        Dim wRequired As Int32
        Dim hRequired As Int32
    End Structure

    Public Structure structureBkgroundImage
        Dim name As String
        Dim path As String
        Dim file As String
        Dim folder As String
        Dim required As String
    End Structure

    Public Structure StructureCoupler
        Dim name As String
        Dim code As Int32
        Dim x As Int32
        Dim y As Int32
        Dim forcedX As Int32
        Dim forcedY As Int32
        Dim checked As Boolean ' is the coupler active in the coupler buttons ?
        Dim allowed As Boolean ' is the coupler is to be offered ?
        Dim controlStyleID As Int32  'to change the set model for Buttons on console
    End Structure

    Public Structure StructureCustomButton
        Dim w As Int32
        Dim h As Int32
        Dim r As Int32
        Dim g As Int32
        Dim b As Int32
        Dim imgOn As String
        Dim imgOff As String
        Dim imgMask As String
        Dim txtLeft As Int32
        Dim TxtRight As Int32
        Dim TxtTop As Int32
        Dim TxtBottom As Int32
        Dim txtSize As Int32
    End Structure

    ''' <summary>
    ''' FormTuning tests each flag on its own, and a later flag overwrites the text set by an
    ''' earlier one.
    ''' </summary>
    Public French As Boolean = False
    Public Italian As Boolean = False
    Public English As Boolean = True
    Public registred As Boolean = False

    Public languageFile As String
    Public licenseFile As String
    Public licenseKey As Int64
    Public licenseUser As String
    Public allowCustomSamplesetODF As Boolean
    Public SampleRateCode As Int32
    Public allowEnclosurePage As Boolean
    Public allowWindPage As Boolean
    Public allowKeyboardPage As Boolean
    Public allowControlPage As Boolean
    Public divisionalStyle As Int16
    Public labelstyle As Int16

    ''' <summary>
    ''' These counts are used as array upper bounds below, so each array has count + 1 elements,
    ''' indexed 0 to count.
    ''' </summary>
    Public nbr_Of_Ranks As Int32 = 90
    Public nbr_of_StopRanks As Int32 = 90
    Public nbr_of_StopKnobs As Int32 = 90
    Public nbr_of_couplers As Int32 = 44
    Public nbr_of_manuals As Int32 = 5

    Public Rank(nbr_Of_Ranks) As StructureRank  ' used to store EaxisC characteristics of the rank
    ''' <summary>
    ''' Six rows (0 to 5) by 91 columns (0 to 90). The 5 is a literal and does not follow
    ''' nbr_of_manuals.
    ''' </summary>
    Public stopRank(5, nbr_of_StopRanks) As structureStop_Rank 'used to store the settings of console 
    Public console As structureConsole  ' to store the settings of the console
    Public manual(nbr_of_manuals) As StructureManual ' used to store EaxisC characteristics of the organ
    ''' <summary>
    ''' Sized like manual, so the indices line up one to one.
    ''' </summary>
    Public tremulant(nbr_of_manuals) As StructureTremulant ' to store tremulant location; one by manual; id = idx 0 to 4 
    Public coupler(nbr_of_couplers) As StructureCoupler ' used to store the coupler settings
    Public stopKnob(nbr_of_StopKnobs) As structureStopKnob ' to store the La settings of the stoprank knobs
    ''' <summary>
    ''' Sized like manual, so there is one slot per manual index, 0 to 5.
    ''' </summary>
    Public swellBox(nbr_of_manuals) As structureSwellBox
    Public tremulantWaveformFileFolder(6) As String ' array where tremulant waveforms are stored

    Public knobSelectedStyle As Int32
    Public stopKnobIdx As Int32 ' to store the index where are stored the attributes of the stopKnob used in the UI ( stopAttributes)
    Public TremulantIdx As Int32 ' to store the osccurence where are stored the attributes of the current tremulant (manual) used in the UI

    Public zoneDrawknob As structureZone
    Public zoneKeyboards As structureZone
    Public ZoneCouplers As structureZone
    Public zonePedals As structureZone
    Public customImage As structureBkgroundImage
    Public customButton(11) As StructureCustomButton
    Public Grid As Int16 = 10 ' grid dimension

End Module
