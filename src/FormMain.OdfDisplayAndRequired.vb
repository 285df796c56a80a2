' Builds pieces of an XML-style definition document by appending text to FormODF.RTB.Text, so the
' order in which callers invoke these methods is the order of the blocks in the output. One method
' writes a two-stage drawstop display style from a custom button record, others copy label, tab
' and button blocks from resources, and one writes a required-package entry. The font in
' drawstopFontName is used throughout, including in place of "Verdana" in resource text. The
' registred flag adds extra tab and button blocks and, when False, makes required packages able to
' turn saving off.
Imports System.IO
Imports System.IO.Compression
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'definitions des polices Lettering

    'INI File Definitions

    Private Sub write_custom_display_control_ID_2(idx As Integer)
        ' idx must be a valid index into structures.customButton; SCB supplies the size, image
        ' names, text colour and text box written below.
        Dim SCB As structures.StructureCustomButton = structures.customButton(idx)

        FormODF.RTB.Text &= vbLf & "<customdisplaycontrolstyle>"
        FormODF.RTB.Text &= vbLf & "<ControlStyleID>2</ControlStyleID>"
        FormODF.RTB.Text &= vbLf & "<!--switches des registres-->"
        FormODF.RTB.Text &= vbLf & "<Name>Button002 Drawstops</Name>"
        FormODF.RTB.Text &= vbLf & "<ImageFileInstallationPackageID>000001</ImageFileInstallationPackageID>"
        ' The clickable area starts at the control's top-left corner and spans SCB.w by SCB.h
        ' pixels, so w=60 and h=40 give a box from (0,0) to (60,40).
        FormODF.RTB.Text &= vbLf & "<ClickableAreaPosPixelsRelativeToTopLeftOfControl_LeftX>0</ClickableAreaPosPixelsRelativeToTopLeftOfControl_LeftX>"
        FormODF.RTB.Text &= vbLf & "<ClickableAreaPosPixelsRelativeToTopLeftOfControl_TopY>0</ClickableAreaPosPixelsRelativeToTopLeftOfControl_TopY>"
        FormODF.RTB.Text &= vbLf & "<ClickableAreaPosPixelsRelativeToTopLeftOfControl_RightX>" & SCB.w & "</ClickableAreaPosPixelsRelativeToTopLeftOfControl_RightX>"
        FormODF.RTB.Text &= vbLf & "<ClickableAreaPosPixelsRelativeToTopLeftOfControl_Bottom>" & SCB.h & "</ClickableAreaPosPixelsRelativeToTopLeftOfControl_Bottom>"
        FormODF.RTB.Text &= vbLf & "<Image_TransparencyMaskFilename>HauptwerkStandardImages/" & SCB.imgMask & "</Image_TransparencyMaskFilename>"
        ' Only stages 00 (imgOff) and 01 (imgOn) get files, and all three image names are prefixed
        ' with the HauptwerkStandardImages/ folder.
        FormODF.RTB.Text &= vbLf & "<Image_NumberOfStages>2</Image_NumberOfStages>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage00_ImageFilename>HauptwerkStandardImages/" & SCB.imgOff & "</Image_Stage00_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage01_ImageFilename>HauptwerkStandardImages/" & SCB.imgOn & "</Image_Stage01_ImageFilename>"
        ' Stages 02 to 15 are still written as empty elements, so the block always lists sixteen
        ' stage entries.
        FormODF.RTB.Text &= vbLf & "<Image_Stage02_ImageFilename></Image_Stage02_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage03_ImageFilename></Image_Stage03_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage04_ImageFilename></Image_Stage04_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage05_ImageFilename></Image_Stage05_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage06_ImageFilename></Image_Stage06_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage07_ImageFilename></Image_Stage07_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage08_ImageFilename></Image_Stage08_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage09_ImageFilename></Image_Stage09_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage10_ImageFilename></Image_Stage10_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage11_ImageFilename></Image_Stage11_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage12_ImageFilename></Image_Stage12_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage13_ImageFilename></Image_Stage13_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage14_ImageFilename></Image_Stage14_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Image_Stage15_ImageFilename></Image_Stage15_ImageFilename>"
        FormODF.RTB.Text &= vbLf & "<Text_HasText>Y</Text_HasText>"
        ' The same drawstopFontName is put in place of "Verdana" in the resource blocks, so button
        ' and label text share one face.
        FormODF.RTB.Text &= vbLf & "<Text_Font_FaceName>" & drawstopFontName & "</Text_Font_FaceName>"
        FormODF.RTB.Text &= vbLf & "<Text_Font_HeightPixels>" & SCB.txtSize & "</Text_Font_HeightPixels>"
        FormODF.RTB.Text &= vbLf & "<Text_Font_WeightCode>2</Text_Font_WeightCode>"
        FormODF.RTB.Text &= vbLf & "<Text_Font_IsItalic>N</Text_Font_IsItalic>"
        FormODF.RTB.Text &= vbLf & "<Text_Font_IsUnderlined>N</Text_Font_IsUnderlined>"
        FormODF.RTB.Text &= vbLf & "<Text_RGBColour_Red>" & SCB.r & "</Text_RGBColour_Red>"
        FormODF.RTB.Text &= vbLf & "<Text_RGBColour_Green>" & SCB.g & "</Text_RGBColour_Green>"
        FormODF.RTB.Text &= vbLf & "<Text_RGBColour_Blue>" & SCB.b & "</Text_RGBColour_Blue>"
        FormODF.RTB.Text &= vbLf & "<Text_BoundingBoxPosPixelsRelToTopLeftOfImage_LeftX>" & SCB.txtLeft & "</Text_BoundingBoxPosPixelsRelToTopLeftOfImage_LeftX>"
        FormODF.RTB.Text &= vbLf & "<Text_BoundingBoxPosPixelsRelToTopLeftOfImage_TopY>" & SCB.TxtTop & "</Text_BoundingBoxPosPixelsRelToTopLeftOfImage_TopY>"
        FormODF.RTB.Text &= vbLf & "<Text_BoundingBoxPosPixelsRelToTopLeftOfImage_RightX>" & SCB.TxtRight & "</Text_BoundingBoxPosPixelsRelToTopLeftOfImage_RightX>"
        FormODF.RTB.Text &= vbLf & "<Text_BoundingBoxPosPixelsRelToTopLeftOfImage_Bottom>" & SCB.TxtBottom & "</Text_BoundingBoxPosPixelsRelToTopLeftOfImage_Bottom>"
        FormODF.RTB.Text &= vbLf & "</customdisplaycontrolstyle>"
        ' Lines inside a block start with vbLf, and vbCrLf closes the block so the next appended
        ' block starts on a fresh line.
        FormODF.RTB.Text &= vbCrLf
    End Sub
    Private Sub write_custom_display_labels()
        Dim str As String
        str = My.Resources.label01_ID39
        ' String.Replace is case-sensitive and replaces every exact "Verdana" in the resource
        ' text; other spellings keep their original font.
        str = str.Replace("Verdana", drawstopFontName)
        FormODF.RTB.Text &= str

        str = My.Resources.label03_ID41
        str = str.Replace("Verdana", drawstopFontName)
        FormODF.RTB.Text &= str
    End Sub
    Private Sub write_custom_display_Tabs()
        Dim str As String
        str = My.Resources.definition_des_Tabs
        str = str.Replace("Verdana", drawstopFontName)
        FormODF.RTB.Text &= str
        ' Supplementary tabs and the button04 block are added only when registred is True;
        ' otherwise only the base tab definitions are written.
        If registred Then
            str = My.Resources.definition_des_Tabs_supplement
            str = str.Replace("Verdana", drawstopFontName)
            FormODF.RTB.Text &= str
            str = My.Resources.button04_supplement
            str = str.Replace("Verdana", drawstopFontName)
            FormODF.RTB.Text &= str
        End If
    End Sub
    Private Sub write_divisionals_generals_buttons()
        ' Appended verbatim, with no font replacement, unlike the label and tab blocks.
        FormODF.RTB.Text &= My.Resources.button03_15x15
    End Sub
    ''' <summary>
    ''' idxrq indexes six parallel arrays (PackageID, packageName, packageShortName, SupplierID,
    ''' SupplierName, MinimumVersion), so each must hold an entry at that index.
    ''' </summary>
    Private Sub write_required(idxrq As Integer)
        FormODF.RTB.Text &= vbLf & "<requiredinstallationpackage>"
        FormODF.RTB.Text &= vbLf & "<InstallationPackageID>" & PackageID(idxrq) & "</InstallationPackageID>"
        FormODF.RTB.Text &= vbLf & "<Name>" & packageName(idxrq) & "</Name>"
        FormODF.RTB.Text &= vbLf & "<ShortName>" & packageShortName(idxrq) & "</ShortName>"
        FormODF.RTB.Text &= vbLf & "<PackageSupplierID>" & SupplierID(idxrq) & "</PackageSupplierID>"
        FormODF.RTB.Text &= vbLf & "<SupplierName>" & SupplierName(idxrq) & "</SupplierName>"
        FormODF.RTB.Text &= vbLf & "<MinimumPackageVersion>" & MinimumVersion(idxrq) & "</MinimumPackageVersion>"
        FormODF.RTB.Text &= vbLf & "</requiredinstallationpackage>"
        FormODF.RTB.Text &= vbCrLf & vbCrLf
        ' When not registred, a package ID other than 1, 10 or 1154 turns off custom sample sets
        ' and both save buttons, for example ID 25 disables them while 1154 leaves them unchanged.
        ' Nothing here turns them back on, so one such package keeps them off for all later calls.
        If Not registred Then
            ' VB's And evaluates all three comparisons, and the block runs only when the ID
            ' matches none of the three.
            If PackageID(idxrq) <> 1 And PackageID(idxrq) <> 10 And PackageID(idxrq) <> 1154 Then
                allowCustomSamplesetODF = False
                Me.Button_Save_ODF.Enabled = False
                FormODF.Button_Save_ODF.Enabled = False
            End If
        End If
    End Sub

End Class
