' Builds organ-definition markup by appending text blocks to FormODF.RTB.Text, so the order of
' calls is the order of output. It writes one display label per ticked division checkbox, a
' tremulant object list and one enclosure entry per call. Label positions come from the shared
' manual array and labelstyle. Tremulant needs are found by summing stopRank(manual,
' rank).tremulantID and are recorded on each manual as need_Tremulant_Knob. write_enclosure may
' overwrite a manual's swell box position with its forced values before writing it, which changes
' that manual's state for any later reader.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.String
Imports System.Math


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Emits up to five label blocks in the fixed order Pedal, Great, Swell, Positive, Choir, each
    ''' only when its checkbox is ticked. Each block puts the division name on display page 1 at
    ''' that manual's labelPosX/labelPosY. With no boxes ticked nothing is appended.
    ''' </summary>
    Private Sub write_labels()
        'Write the names of the divisions

        If CheckBox_Add_Pedal.Checked Then ' Write label for Pedal
            ' Every object block in this file starts with a "--" line, and each line is prefixed
            ' with vbLf, so blocks join end to end without trailing newlines.
            FormODF.RTB.Text += vbLf & "--"
            FormODF.RTB.Text += vbLf & "<customdisplaylabel>"
            FormODF.RTB.Text += vbLf & "<Name>PEDAL</Name>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_Text>PEDAL</CustomDisplay1_Text>"
            ' labelstyle is shared by all five labels, so one change restyles every division
            ' label.
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_ControlStyleID>" & labelstyle & "</CustomDisplay1_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_X>" & manual(Pedal).labelPosX & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_Y>" & manual(Pedal).labelPosY & "</CustomDisplay1_PosPixels_Y>"
            ' The second display's fields are written as empty elements rather than left out,
            ' keeping each block's shape identical.
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_DisplayPageID></CustomDisplay2_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_Text></CustomDisplay2_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_ControlStyleID></CustomDisplay2_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_X></CustomDisplay2_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_Y></CustomDisplay2_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "</customdisplaylabel>"
        End If

        If CheckBox_Add_Great.Checked Then ' Write label for Great
            FormODF.RTB.Text += vbLf & "--"
            FormODF.RTB.Text += vbLf & "<customdisplaylabel>"
            FormODF.RTB.Text += vbLf & "<Name>GREAT</Name>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_Text>GREAT</CustomDisplay1_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_ControlStyleID>" & labelstyle & "</CustomDisplay1_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_X>" & manual(Great).labelPosX & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_Y>" & manual(Great).labelPosY & "</CustomDisplay1_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_DisplayPageID></CustomDisplay2_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_Text></CustomDisplay2_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_ControlStyleID></CustomDisplay2_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_X></CustomDisplay2_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_Y></CustomDisplay2_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "</customdisplaylabel>"
        End If

        If CheckBox_Add_Swell.Checked Then ' Write label for Swell
            FormODF.RTB.Text += vbLf & "--"
            FormODF.RTB.Text += vbLf & "<customdisplaylabel>"
            FormODF.RTB.Text += vbLf & "<Name>SWELL</Name>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_Text>SWELL</CustomDisplay1_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_ControlStyleID>" & labelstyle & "</CustomDisplay1_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_X>" & manual(Swell).labelPosX & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_Y>" & manual(Swell).labelPosY & "</CustomDisplay1_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_DisplayPageID></CustomDisplay2_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_Text></CustomDisplay2_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_ControlStyleID></CustomDisplay2_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_X></CustomDisplay2_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_Y></CustomDisplay2_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "</customdisplaylabel>"
        End If

        If CheckBox_Add_Positive.Checked Then ' Write label for Positive
            FormODF.RTB.Text += vbLf & "--"
            FormODF.RTB.Text += vbLf & "<customdisplaylabel>"
            FormODF.RTB.Text += vbLf & "<Name>POSITIVE</Name>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_Text>POSITIVE</CustomDisplay1_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_ControlStyleID>" & labelstyle & "</CustomDisplay1_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_X>" & manual(Positive).labelPosX & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_Y>" & manual(Positive).labelPosY & "</CustomDisplay1_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_DisplayPageID></CustomDisplay2_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_Text></CustomDisplay2_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_ControlStyleID></CustomDisplay2_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_X></CustomDisplay2_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_Y></CustomDisplay2_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "</customdisplaylabel>"
        End If

        If CheckBox_Add_Choir.Checked Then ' Write label for Choir
            FormODF.RTB.Text += vbLf & "--"
            FormODF.RTB.Text += vbLf & "<customdisplaylabel>"
            FormODF.RTB.Text += vbLf & "<Name>CHOIR</Name>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_Text>CHOIR</CustomDisplay1_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_ControlStyleID>" & labelstyle & "</CustomDisplay1_ControlStyleID>"
            ' The index is used as it stands: choir, lowercase, unlike the other division indexes.
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_X>" & manual(choir).labelPosX & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_Y>" & manual(choir).labelPosY & "</CustomDisplay1_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_DisplayPageID></CustomDisplay2_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_Text></CustomDisplay2_Text>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_ControlStyleID></CustomDisplay2_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_X></CustomDisplay2_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_Y></CustomDisplay2_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "</customdisplaylabel>"
        End If
    End Sub

    ''' <summary>
    ''' Wraps all tremulants in one ObjectList. The opening and closing tags are written even when
    ''' no manual needs a tremulant, which gives an empty list.
    ''' </summary>
    Private Sub search_tremulant()
        'Check for tremulants, if found, create them, then add to stoptabs
        Dim total As Integer
        Dim u As Integer
        Dim r As Integer

        ' Chr(34) supplies the double quotes, producing ObjectType = "tremulant".
        FormODF.RTB.Text += vbLf & "<ObjectList ObjectType = " & Chr(34) & "tremulant" & Chr(34) & ">"
        For r = 0 To nbr_of_manuals - 1
            ' total is reset for each manual so sums from one manual never carry into the next.
            total = 0
            ' Every rank index up to nbr_Of_Ranks - 1 is summed for manual r. For example,
            ' tremulantIDs 0, 0 and 2 give total 2, so the manual is flagged and
            ' write_tremulant(r) runs inside the list.
            For u = 0 To nbr_Of_Ranks - 1
                total += stopRank(r, u).tremulantID
            Next
            If (total > 0) Then
                manual(r).need_Tremulant_Knob = True
                write_tremulant(r)
            Else
                ' The flag is set explicitly in both branches, so it always reflects the current
                ' stopRank data rather than an earlier value.
                manual(r).need_Tremulant_Knob = False
            End If
        Next
        FormODF.RTB.Text += vbLf & "</ObjectList>"
    End Sub

    ''' <summary>
    ''' Writes one enclosure block for manual idxm, using its swell box position and the code held
    ''' in swBoxID(idxm).
    ''' </summary>
    Private Sub write_enclosure(ByVal idxm As Integer)
        'Write information for enclosure
        With manual(idxm)
            ' If either forced coordinate is positive, both are copied. Forcing X = 100 with Y = 0
            ' therefore sets swellBoxY to 0 rather than keeping the computed Y. Or evaluates both
            ' sides. The copy is stored on the manual, so it persists after this call.
            If .swellBoxForcedX > 0 Or .swellBoxForcedY > 0 Then
                .swellBoxX = .swellBoxForcedX
                .swellBoxY = .swellBoxForcedY
            End If
            FormODF.RTB.Text += vbLf & "--"
            FormODF.RTB.Text += vbLf & "<enclosure>"
            FormODF.RTB.Text += vbLf & "<EnclosureCode>" & swBoxID(idxm) & "</EnclosureCode>"
            ' The name is built from the index. For example, idxm 2 gives "Exp.2".
            FormODF.RTB.Text += vbLf & "<Name>Exp." & idxm & "</Name>"
            ' The inertia and wind model settings, including the 2 percent pressure rise, are the
            ' same for every enclosure.
            FormODF.RTB.Text += vbLf & "<EnableShutterInertiaModel>Y</EnableShutterInertiaModel>"
            FormODF.RTB.Text += vbLf & "<WindModel_Enable>Y</WindModel_Enable>"
            FormODF.RTB.Text += vbLf & "<WindModel_BoxPressureRisePctAtMaxLoadWhenClosed>2</WindModel_BoxPressureRisePctAtMaxLoadWhenClosed>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_DisplayPageID>1</CustomDisplay1_DisplayPageID>"
            ' The enclosure uses fixed style ID 3 rather than labelstyle.
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_ControlStyleID>3</CustomDisplay1_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_X>" & .swellBoxX & "</CustomDisplay1_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay1_PosPixels_Y>" & .swellBoxY & "</CustomDisplay1_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_DisplayPageID></CustomDisplay2_DisplayPageID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_ControlStyleID></CustomDisplay2_ControlStyleID>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_X></CustomDisplay2_PosPixels_X>"
            FormODF.RTB.Text += vbLf & "<CustomDisplay2_PosPixels_Y></CustomDisplay2_PosPixels_Y>"
            FormODF.RTB.Text += vbLf & "</enclosure>"
            ' vbNewLine is a carriage return plus line feed, while every other line here uses a
            ' bare vbLf. These two add blank lines after each enclosure, which label and tremulant
            ' blocks do not get.
            FormODF.RTB.Text += vbNewLine & vbNewLine
        End With
    End Sub

End Class
