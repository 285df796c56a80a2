Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Ralvolia.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Remplace la propriété CurrentUICulture du thread actuel pour toutes
        '''  les recherches de ressources à l'aide de cette classe de ressource fortement typée.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _4pistons() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4pistons", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Arrow_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Arrow_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Arrow_Left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Arrow_Left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Arrow_Right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Arrow_Right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Arrow_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Arrow_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BGround001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BGround001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BGround006() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BGround006", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BGround011() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BGround011", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BGround015() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BGround015", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BGroundBlackMetal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BGroundBlackMetal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Name = Blower gain variation
        '''Origin = 0
        '''Type = 5
        '''Min = -6
        '''Max = 6
        '''.
        '''</summary>
        Friend ReadOnly Property BlowerNoiseDivision() As String
            Get
                Return ResourceManager.GetString("BlowerNoiseDivision", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à ###
        '''# Blower on delay
        '''###
        '''Origin = 0
        '''Type = 10
        '''Min = 0
        '''Max = 20
        '''Step = 0.5
        '''.
        '''</summary>
        Friend ReadOnly Property BlowerNoiseRank() As String
            Get
                Return ResourceManager.GetString("BlowerNoiseRank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à ###
        '''# Blower start delay
        '''###
        '''Origin = 0
        '''Type = 10
        '''Min = 0
        '''Max = 20
        '''Step = 0.5
        '''.
        '''</summary>
        Friend ReadOnly Property BlowerNoiseStop() As String
            Get
                Return ResourceManager.GetString("BlowerNoiseStop", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Definition file
        '''# format button01_w, _h, font, size, centering
        '''ID001 = 31,30, Century Gothic,8,Y
        '''ID002 = 31,30, Century Gothic,8,Y
        '''ID003 = 31,30, Century Gothic,8,Y
        '''.
        '''</summary>
        Friend ReadOnly Property button01_31x30() As String
            Get
                Return ResourceManager.GetString("button01_31x30", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Definition file
        '''# format button03_w, _h, font, size
        '''ID001 = 15,15, Century Gothic,6
        '''ID002 = 15,15, Century Gothic,6
        '''ID003 = 15,15, Century Gothic,6
        '''.
        '''</summary>
        Friend ReadOnly Property button03_15x15() As String
            Get
                Return ResourceManager.GetString("button03_15x15", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_blue_Large_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_blue_Large_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_blue_Large_On() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_blue_Large_On", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_green_Large_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_green_Large_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_green_Large_On() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_green_Large_On", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_grey_Large_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_grey_Large_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_grey_Large_On() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_grey_Large_On", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_Red_Large_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_Red_Large_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_Red_Large_On() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_Red_Large_On", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à # pour chaque bonton ajouter 3 lignes
        '''#ID862 = On/Off coupler G-P
        '''#V001 = 10,80,Label information 
        '''#V033 = 135,22,button
        '''#V002 = Label information
        '''#V034 = button
        '''ID901 = On/Off coupler G
        ''' ID902 = On/Off coupler P
        ''' ID903 = Swell stop
        '''ID900 = piston 
        ''' ID901 = c
        ''' ID902= G piston
        ''' ID903 = P piston
        ''' ID904 = S piston
        '''.
        '''</summary>
        Friend ReadOnly Property button04_supplement() As String
            Get
                Return ResourceManager.GetString("button04_supplement", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_yellow_Large_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_yellow_Large_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Button04_yellow_Large_On() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button04_yellow_Large_On", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ButtonDivisionOn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ButtonDivisionOn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à # Tabs configuration file
        '''RootdefinitionFile=Settings\Tabs\
        '''NumberOfTabs=5
        '''Tab01=.\Summer\
        '''Tab02=.\Winter\
        '''Tab03=.\Volets\
        '''Tab04=.\Guitare\
        '''Tab05=.\Harpe\
        '''.
        '''</summary>
        Friend ReadOnly Property definition_des_Tabs() As String
            Get
                Return ResourceManager.GetString("definition_des_Tabs", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à # Tabs configuration file
        '''# Name of newll management
        '''Tab01=Volets
        '''Tab02=Guitare
        '''Tab03=Harpe
        '''Tab04=Summer
        '''Tab05=Winter
        '''.
        '''</summary>
        Friend ReadOnly Property definition_des_Tabs_supplement() As String
            Get
                Return ResourceManager.GetString("definition_des_Tabs_supplement", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property icone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à ###
        '''# temporisation pour frapper une touche
        '''###
        '''Origin = 0
        '''Type = 10
        '''Min = 0
        '''Max = 1000
        '''Step = 10
        '''.
        '''</summary>
        Friend ReadOnly Property KeyActionNoiseRank() As String
            Get
                Return ResourceManager.GetString("KeyActionNoiseRank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property keyboard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("keyboard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property label() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("label", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Label01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Label01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Definition file
        '''# format label_w, _h, font, size
        '''ID009 = 10, 80,Y
        '''ID019 = 10, 80,Y
        '''ID039 = 10, 80, Y
        '''.
        '''</summary>
        Friend ReadOnly Property label01_ID39() As String
            Get
                Return ResourceManager.GetString("label01_ID39", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Label03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Label03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Definition file
        '''# format knob_w, _h, font, size
        '''ID009 = 70,20,Arial
        '''ID019 = 70,20,Arial
        '''ID039 = 80,20,Arial
        '''.
        '''</summary>
        Friend ReadOnly Property label03_ID41() As String
            Get
                Return ResourceManager.GetString("label03_ID41", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property label04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("label04", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Definition file
        '''ID001=130,15, Bauhaus 93,12, Y 
        '''ID002=130,15, Eras Medium ITC,9, N
        '''ID003=130,15, Courrier new ,12, N .
        '''</summary>
        Friend ReadOnly Property Label04_ID44() As String
            Get
                Return ResourceManager.GetString("Label04_ID44", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property label05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("label05", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Definition file
        '''ID001=80,28, Bauhaus 93,12 
        '''ID002=80,28, Eras Medium ITC,9
        '''ID003=80,28, Eras Medium ITC,9 .
        '''</summary>
        Friend ReadOnly Property Label05_ID45() As String
            Get
                Return ResourceManager.GetString("Label05_ID45", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_vertical() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_vertical", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à ###
        ''' #Sound level
        '''#0-20
        '''with step 1
        '''###
        '''Origin = 0
        '''Type = 5
        '''Min = 0
        '''Max = 20.
        '''</summary>
        Friend ReadOnly Property NoiseDivisionCode() As String
            Get
                Return ResourceManager.GetString("NoiseDivisionCode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Orgue_Invalides() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Orgue_Invalides", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pedalboard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pedalboard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à Organ Name: Invalides
        '''Builder: Jean François Dallery
        '''Year: 1680
        '''Stop number: 63
        '''Style: French
        '''Pitch: 404 Hz at 15 degrés Celsius
        '''NotInOrgan
        '''Fault: NA
        '''0A00 8:C0= E1/0 E2/0 G1/0 G2/0 Flute bass/1 Grand cornet/0 Cornet Soprano/0 Trompette dessus/0 Tierce/0 Clairon/0 Tierce stop/0 Clairon stop/0 Flute soprano stop/0 G  to P coupler/0 SW to G coupler/0
        '''0A02 4:0x60=  G1 E2 G2 C1 E1 F1 E1 G1 
        '''0A06 4:0x20=  00 08 08 20 
        '''0AC8 1:0x03=  01 
        '''0AC9 4:0x77=  34 36 43 46 19 1C 0E 11 
        '''0AD1 3:0xD1=  49 3C 4F 
        '''0ACC 1:0x28=  01 
        '''0ACD 4:0x9E=  35 37 44 47 1A 1D 0F 12 
        '''0AD5 3:0x14A=  CE 00 04 
        '''0ACE 5:0x15B=  29 36 37 4D 50 47 08 1B 0C 21 18 04 25 3F 05 26 40 06 
        '''0AD0 2:0xED=  1C 0B 
        '''0AD4 3:0x1D4=  53 27 41 51 30 31 52 2E...
        '''</summary>
        Friend ReadOnly Property r02_required() As String
            Get
                Return ResourceManager.GetString("r02_required", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à No11=Y
        '''No11=custom manual
        '''CustomManualDefinition= (for each Pnumber)
        '''CustomManual{0}=Pnumber,Top,bottom,left,right
        '''CustomManual0=0,10,10,10,10
        '''CustomManual1=1,10,10,10,10
        '''CustomManual2=2,10,10,10,10
        '''CustomManual3=3,10,10,10,10
        '''CustomManual4=4,10,10,10,10
        '''CustomManual5=5,10,10,10,10
        '''CustomManual6=6,10,10,10,10
        '''CustomManual7=7,10,10,10,10
        '''CustomManual8=10,10,10,10,10
        ''' CustomManual9=11,10,10,10,10
        '''CustomManual10=12,10,10,10,10.
        '''</summary>
        Friend ReadOnly Property r08_custom_manual() As String
            Get
                Return ResourceManager.GetString("r08_custom_manual", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à  CustomManual11=14, 10,10,10,10
        '''CustomManual12=15,10,10,10,10.
        '''</summary>
        Friend ReadOnly Property r09_custom_pedal() As String
            Get
                Return ResourceManager.GetString("r09_custom_pedal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à 1A00_old= 65/1, +1/0, +2/0, +3/0, 16/0, 17/0, 18/0, 15/0, 14/0, 13/0, 12/0, 11/0.
        '''</summary>
        Friend ReadOnly Property r10_Hwk_old_pedal_style() As String
            Get
                Return ResourceManager.GetString("r10_Hwk_old_pedal_style", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à # definition of CustomControls
        '''CustController1_midiNote=CCout,y,x,Vmin,Vmax
        '''CuCu01=185,Reverb,18,0.0,0.1
        '''CuCu02=185,Acousti,48,0.0,0.1
        '''CuCu03=185,Atmosphr,63,0.0,0.1
        '''CuCu04=185,Thunder,64,0.0,0.1.
        '''</summary>
        Friend ReadOnly Property r12_custom_control1() As String
            Get
                Return ResourceManager.GetString("r12_custom_control1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à CustController5_CC_No=35,37
        '''CuCu17=36,CC-Bash,9,CC-Bass,16,
        ''' CuCu18=38,CC-Sagb,17,CC-Sagbat,16.
        '''</summary>
        Friend ReadOnly Property r14_exp_pedal() As String
            Get
                Return ResourceManager.GetString("r14_exp_pedal", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à CuCu44=106,49,2.
        '''</summary>
        Friend ReadOnly Property r15_custom_control4() As String
            Get
                Return ResourceManager.GetString("r15_custom_control4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à CuLa01=5,X,Y,9,#text
        '''.
        '''</summary>
        Friend ReadOnly Property r16_custom_label() As String
            Get
                Return ResourceManager.GetString("r16_custom_label", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à  0D62 1:0x00= 00  # plage tremblant ou bien
        '''NotInOrgan 
        '''   0D32 2:0x00= 00 00  0D34 4:0x0/x= 0E 0F 10 14 .
        '''</summary>
        Friend ReadOnly Property r17_toe_piston() As String
            Get
                Return ResourceManager.GetString("r17_toe_piston", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à No331=Y
        '''No331=On/Off coupler  G to P
        '''NotInOrgan
        '''Fault: tremblant or G to P.
        '''</summary>
        Friend ReadOnly Property r30_coupler_G_to_P() As String
            Get
                Return ResourceManager.GetString("r30_coupler_G_to_P", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à #61=Y piston 8 ( thunder rank) is not enclosed
        '''No528=On/Off coupler 
        '''T001=Coupl. G 
        '''T002=Flûte bass
        '''T003=Coupl. P
        '''T004=Flûte soprano.
        '''</summary>
        Friend ReadOnly Property r61_rank_8_not_enclosed() As String
            Get
                Return ResourceManager.GetString("r61_rank_8_not_enclosed", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à 0A2F=C0
        '''#
        '''0A02=X0
        '''0A03=X0
        '''0B04=X0
        '''0B05=X0
        '''0B36=XX .
        '''</summary>
        Friend ReadOnly Property r80_stop_rank() As String
            Get
                Return ResourceManager.GetString("r80_stop_rank", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à 1011=00,01,02,03,04,05,06,07 # combination accessor
        '''1051=0A2F,0A32,0C00,0C02,0F02,0F04,0F06,0F08,0F0A,0F0C,0F0E,0F10,0F12,0F14
        '''T001=Coupl. G
        '''T002=Flûte bass
        '''T003=Coupl. P
        '''T004=Flûte soprano .
        '''</summary>
        Friend ReadOnly Property r90_stop() As String
            Get
                Return ResourceManager.GetString("r90_stop", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à 10CC=C0,X0,X0,X0,X0,C1
        '''1111=B2,X0,X0,X0,01,21,03,13,11,01,02,03,04,05,06.
        '''</summary>
        Friend ReadOnly Property r90_stop_part2() As String
            Get
                Return ResourceManager.GetString("r90_stop_part2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rectangle_White() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rectangle_White", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Rectangle_Wood() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Rectangle_Wood", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property splash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("splash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property splash2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("splash2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop04_White_Large() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop04_White_Large", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop06_Wood_Large() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop06_Wood_Large", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop08_Tab_White() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop08_Tab_White", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop09_Tab_Red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop09_Tab_Red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop10_Tab_Yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop10_Tab_Yellow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop11_Tab_Black() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop11_Tab_Black", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop96_Orange_Red_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop96_Orange_Red_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop97_Tab_Purple_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop97_Tab_Purple_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop98_Tab_Blue_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop98_Tab_Blue_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Stop99_Tab_Green_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Stop99_Tab_Green_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une chaîne localisée semblable à ###
        '''#frappe nota- relaché
        '''###
        '''Origin = 0
        '''Type = 10
        '''Min = 0
        '''Max = 500
        '''Step = 10
        '''.
        '''</summary>
        Friend ReadOnly Property StopActionNoise() As String
            Get
                Return ResourceManager.GetString("StopActionNoise", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property swellbox() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("swellbox", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property toe_piston_Off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toe_piston_Off", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property White_Large() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("White_Large", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property White_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("White_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Wood_Large() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wood_Large", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Recherche une ressource localisée de type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Wood_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Wood_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
