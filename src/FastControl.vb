''' <summary>
''' Lets the user rearrange an organ console layout on a full-screen form. On load it creates
''' PictureBoxes for the drawstops, tremulants, couplers, manuals, manual labels and swell boxes
''' held in the shared structures arrays. Each box records its category in AccessibleName and its
''' array index in Tag. Hovering a piece shows its category, name and position in the title and a
''' tooltip. Clicking a piece selects it, and a following click on the empty form snaps that point
''' to Grid, moves the piece there and writes the coordinates back into structures. Letter keys
''' restyle the selected stop, tremulant or coupler, menu items shift all couplers, drawstops or
''' labels by one Grid step, F1 shows help and F2 lists positions in the dbug window.
''' </summary>
Public Class FastControl
    ''' <summary>
    ''' The piece chosen by the last click on a PictureBox, and Nothing until the first click. When
    ''' it is Nothing, FastControl_MouseDown and FastControl_KeyDown reach their Catch blocks. Its
    ''' Cursor also serves as a state flag: Hand while a placement is pending, Default once the
    ''' piece has been placed.
    ''' </summary>
    Private selectedObj1 As PictureBox

    ''' <summary>
    ''' Holds Tag - 1 of the selected piece. objectMouseDown sets it for every category, but only
    ''' the DRAWSTOP branch of FastControl_MouseDown reads it, turning the 1-based Tag back into a
    ''' stopKnob index. For a tremulant with Tag 0 it holds -1 and goes unused.
    ''' </summary>
    Private selectedStopIdx As Integer


    ''' <summary>
    ''' The last PictureBox the mouse rested on. The hover handlers show its name and location.
    ''' </summary>
    Private underMouseObj As PictureBox
    Private memX, memY As Integer
    Private memFixedX, memFixedY As Integer

    ''' <summary>
    ''' FastControl_Load resets these counts to 0 and fills them. debug_fast_control later rewrites
    ''' nbOfTremulants and nbOfCouplers and adds to nbOfLabels.
    ''' </summary>
    Dim nbOfStops, nbOfTremulants, nbOfCouplers, nbOfManuals, nbOfLabels As Integer


    ''' <summary>
    ''' Builds the pieces in a fixed order: drawstops, tremulants, couplers, manuals, labels, swell
    ''' boxes, then the generals label. Each PictureBox is added to Controls with a hover handler
    ''' that describes it and a MouseDown handler that selects it. The form takes FormMain's screen
    ''' size, 30 px taller, and uses the image of FormMain.backImgObj as its background. All
    ''' counters are zeroed first, so they reflect only this load.
    ''' </summary>
    Private Sub FastControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Width = FormMain.screenW
        Height = FormMain.screenH + 30
        BackgroundImage = FormMain.backImgObj.Image
        StartPosition = FormStartPosition.CenterScreen
        Dim i As Integer
        Dim c As Point
        Dim pieceSize As Point
        Dim j As Integer = 0
        nbOfStops = 0
        nbOfTremulants = 0
        nbOfCouplers = 0
        nbOfManuals = 0
        nbOfLabels = 0
        ' pieceSize starts as the knob size of the selected style. The swell box loop and the generals
        ' block overwrite it later, so any sizing that needs the knob size must come before those
        ' steps.
        pieceSize.X = structures.customButton(structures.knobSelectedStyle).w
        pieceSize.Y = structures.customButton(structures.knobSelectedStyle).h

        ' stops

        For i = 0 To structures.nbr_of_StopKnobs - 1
            c.X = structures.stopKnob(i).x
            c.Y = structures.stopKnob(i).y
            If c.X > 0 And c.Y > 0 Then
                ' j is a running count of the stops that are shown, starting at 1.
                j += 1
                ' After the loop, nbOfStops equals the number of stops actually shown, not
                ' nbr_of_StopKnobs.
                nbOfStops = j
                Dim picturebox1 As New PictureBox
                ' The hover handler only describes the piece, while the MouseDown handler makes it
                ' the selection that the next form click will move.
                AddHandler picturebox1.MouseHover, AddressOf Me.knobmouseover
                AddHandler picturebox1.MouseDown, AddressOf Me.objectMouseDown
                Me.Controls.Add(picturebox1)
                With picturebox1
                    ' Name supplies the text shown in the hover and selection titles.
                    ' AccessibleName is the category key that FastControl_MouseDown,
                    ' FastControl_KeyDown and the move menu handlers test to know which structures
                    ' array the Tag indexes.
                    .Name = structures.stopKnob(i).displayedName
                    .AccessibleName = "DRAWSTOP"
                    .Size = pieceSize
                    .Visible = True
                    .AutoSize = True
                    .Location = c
                    ' A drawstop's Tag is the 1-based stop number i + 1, even when an earlier stop
                    ' is hidden. Code that writes back to stopKnob subtracts 1 from it. Every other
                    ' category uses the 0-based array index as its Tag.
                    .Tag = i + 1
                    ' The style ID picks the image. FastControl_KeyDown writes these same IDs, so
                    ' a piece restyled there shows that image the next time the form loads. ID 2
                    ' and any unlisted ID both use FormMain.defaultButton's image.
                    Select Case structures.stopKnob(i).controlStyleID
                        Case 2
                            .Image = FormMain.defaultButton.Image
                        Case 11
                            .Image = My.Resources.Stop08_Tab_White
                        Case 12
                            .Image = My.Resources.Stop09_Tab_Red
                        Case 13
                            .Image = My.Resources.Stop10_Tab_Yellow
                        Case 14
                            .Image = My.Resources.Stop11_Tab_Black
                        Case 90
                            .Image = My.Resources.Button04_yellow_Large_Off
                        Case 91
                            .Image = My.Resources.Button04_green_Large_Off
                        Case 92
                            .Image = My.Resources.Button04_blue_Large_Off
                        Case 93
                            .Image = My.Resources.Button04_Red_Large_Off
                        Case 94
                            .Image = My.Resources.Button04_grey_Large_Off
                        Case 96
                            .Image = My.Resources.Stop96_Orange_Red_Off
                        Case 97
                            .Image = My.Resources.Stop97_Tab_Purple_Off
                        Case 98
                            .Image = My.Resources.Stop98_Tab_Blue_Off
                        Case 99
                            .Image = My.Resources.Stop99_Tab_Green_Off
                        Case Else
                            .Image = FormMain.defaultButton.Image

                    End Select
                End With
            End If
        Next

        ' TREMULANTS

        For i = 0 To structures.nbr_of_manuals - 1
            ' There is one tremulant per manual whose need_Tremulant_Knob is set. Unlike stops and
            ' couplers, its position is not tested, so a tremulant at (0, 0) still gets a picture
            ' box. Its Tag and the number in its Name are the manual index.
            If structures.manual(i).need_Tremulant_Knob Then
                c.X = structures.tremulant(i).x
                c.Y = structures.tremulant(i).y
                j += 1

                nbOfTremulants += 1
                Dim picturebox1 As New PictureBox
                AddHandler picturebox1.MouseHover, AddressOf Me.tremulantmouseover
                AddHandler picturebox1.MouseDown, AddressOf Me.objectMouseDown
                Me.Controls.Add(picturebox1)
                With picturebox1
                    .Name = "Tremulant " & i.ToString
                    .AccessibleName = "TREMULANT"
                    .Size = pieceSize
                    .AutoSize = True
                    .Location = c
                    .Tag = i
                    ' This is the same style-ID table as the drawstops, so the key commands give a
                    ' tremulant the same look as a stop.
                    Select Case structures.tremulant(i).controlStyleID
                        Case 2
                            .Image = FormMain.defaultButton.Image
                        Case 11
                            .Image = My.Resources.Stop08_Tab_White
                        Case 12
                            .Image = My.Resources.Stop09_Tab_Red
                        Case 13
                            .Image = My.Resources.Stop10_Tab_Yellow
                        Case 14
                            .Image = My.Resources.Stop11_Tab_Black
                        Case 90
                            .Image = My.Resources.Button04_yellow_Large_Off
                        Case 91
                            .Image = My.Resources.Button04_green_Large_Off
                        Case 92
                            .Image = My.Resources.Button04_blue_Large_Off
                        Case 93
                            .Image = My.Resources.Button04_Red_Large_Off
                        Case 94
                            .Image = My.Resources.Button04_grey_Large_Off
                        Case 96
                            .Image = My.Resources.Stop96_Orange_Red_Off
                        Case 97
                            .Image = My.Resources.Stop97_Tab_Purple_Off
                        Case 98
                            .Image = My.Resources.Stop98_Tab_Blue_Off
                        Case 99
                            .Image = My.Resources.Stop99_Tab_Green_Off
                        Case Else
                            .Image = FormMain.defaultButton.Image

                    End Select
                End With
            End If

        Next

        'Couplers

        For i = 0 To structures.nbr_of_couplers - 1
            c.X = structures.coupler(i).x
            c.Y = structures.coupler(i).y
            ' Couplers follow the stop rule that both coordinates must be positive, but their Tag
            ' is the 0-based coupler index. nbOfCouplers counts only the couplers shown.
            If c.X > 0 And c.Y > 0 Then
                Dim picturebox1 As New PictureBox
                AddHandler picturebox1.MouseHover, AddressOf Me.couplermouseover
                AddHandler picturebox1.MouseDown, AddressOf Me.objectMouseDown
                Me.Controls.Add(picturebox1)
                With picturebox1
                    .Name = structures.coupler(i).name
                    .AccessibleName = "COUPLER"
                    .Size = pieceSize
                    .Visible = True
                    .AutoSize = True
                    .Location = c
                    .Tag = i
                    Select Case structures.coupler(i).controlStyleID
                        Case 2
                            .Image = FormMain.defaultButton.Image
                        Case 11
                            .Image = My.Resources.Stop08_Tab_White
                        Case 12
                            .Image = My.Resources.Stop09_Tab_Red
                        Case 13
                            .Image = My.Resources.Stop10_Tab_Yellow
                        Case 14
                            .Image = My.Resources.Stop11_Tab_Black
                        Case 90
                            .Image = My.Resources.Button04_yellow_Large_Off
                        Case 91
                            .Image = My.Resources.Button04_green_Large_Off
                        Case 92
                            .Image = My.Resources.Button04_blue_Large_Off
                        Case 93
                            .Image = My.Resources.Button04_Red_Large_Off
                        Case 94
                            .Image = My.Resources.Button04_grey_Large_Off
                        Case 96
                            .Image = My.Resources.Stop96_Orange_Red_Off
                        Case 97
                            .Image = My.Resources.Stop97_Tab_Purple_Off
                        Case 98
                            .Image = My.Resources.Stop98_Tab_Blue_Off
                        Case 99
                            .Image = My.Resources.Stop99_Tab_Green_Off
                        Case Else
                            .Image = FormMain.defaultButton.Image

                    End Select
                End With
                nbOfCouplers += 1
            End If
        Next


        ' SOC

        For i = 0 To structures.nbr_of_manuals - 1
            ' Only activated manuals get a picture. The manual at index Manuals.i_Pedal shows the
            ' pedalboard image and every other manual shows the keyboard image. No Size is
            ' assigned to manuals, unlike the other categories.
            If structures.manual(i).is_Actived Then
                c.X = structures.manual(i).x
                c.Y = structures.manual(i).y
                Dim picturebox1 As New PictureBox
                AddHandler picturebox1.MouseHover, AddressOf Me.kbdmouseover
                AddHandler picturebox1.MouseDown, AddressOf Me.objectMouseDown
                Me.Controls.Add(picturebox1)
                With picturebox1
                    .Visible = True
                    .AutoSize = True
                    .Location = c
                    .Tag = i
                    .Name = structures.manual(i).name
                    .AccessibleName = "MANUAL"
                    If i = Manuals.i_Pedal Then
                        .Image = My.Resources.pedalboard
                    Else
                        .Image = My.Resources.keyboard
                    End If
                End With
            End If
        Next

        ' finish this loop with the labels because of .tag and array

        ' the labels


        Dim labelRect As New Rectangle()
        ' Labels use a fixed 90 x 20 size and one image for all of them, chosen by the global
        ' labelstyle, with unknown styles falling to the plain label image. Only activation is
        ' tested, not whether labelPosX and labelPosY are positive. Name repeats the manual name,
        ' so the hover text tells a label from its manual only by the word LABEL.
        labelRect.Width = 90
        labelRect.Height = 20
        For i = 0 To structures.nbr_of_manuals - 1
            If structures.manual(i).is_Actived Then
                c.X = structures.manual(i).labelPosX
                c.Y = structures.manual(i).labelPosY
                Dim picturebox1 As New PictureBox
                AddHandler picturebox1.MouseHover, AddressOf Me.Labelmouseover
                AddHandler picturebox1.MouseDown, AddressOf Me.objectMouseDown
                Me.Controls.Add(picturebox1)
                With picturebox1
                    .Visible = True
                    .AutoSize = True
                    .Size = labelRect.Size
                    .Location = c
                    .Tag = i
                    .Name = structures.manual(i).name
                    .AccessibleName = "LABEL"
                    Select Case structures.labelstyle
                        Case 39
                            .Image = My.Resources.Label01
                        Case 41
                            .Image = My.Resources.Label03
                        Case 44
                            .Image = My.Resources.label04
                        Case 45
                            .Image = My.Resources.label05
                        Case Else
                            .Image = My.Resources.label
                    End Select
                End With
            End If
        Next

        ' SWELLBOX
        For i = 0 To structures.nbr_of_manuals - 1
            ' Swell boxes are created only for manuals that are both activated and marked
            ' need_SwellBox. Tag is the manual index, so a move writes that manual's swellBox
            ' fields.
            If structures.manual(i).is_Actived And structures.manual(i).need_SwellBox Then
                Dim picturebox2 As New PictureBox
                AddHandler picturebox2.MouseHover, AddressOf Me.SwellboxMouseover
                AddHandler picturebox2.MouseDown, AddressOf Me.objectMouseDown
                Me.Controls.Add(picturebox2)
                c.X = structures.manual(i).swellBoxX
                c.Y = structures.manual(i).swellBoxY
                With picturebox2
                    .Visible = True
                    .AutoSize = True
                    .Location = c
                    ' This overwrites pieceSize with the swell box size of 20 x 40. It stays that way
                    ' for the generals block below.
                    pieceSize.X = 20
                    pieceSize.Y = 40
                    .Size = pieceSize
                    .Tag = i
                    .Name = structures.manual(i).name
                    .AccessibleName = "SWELLBOX"
                    .Image = My.Resources.swellbox
                End With
            End If
        Next

        ' GENERALS

        If structures.console.nbrOfGenerals > 0 Then
            LabelYourGenerals.Visible = True
            c.X = structures.console.generalsPosX
            c.Y = structures.console.generalsPosY
            LabelYourGenerals.Location = c
            pieceSize.X = structures.console.nbrOfGenerals * 40
            pieceSize.Y = 21
            LabelYourGenerals.Size = pieceSize
            LabelYourGenerals.Text = structures.console.nbrOfGenerals.ToString & " generals"
        Else
            LabelYourGenerals.Visible = False
        End If
    End Sub

    ' MOUSE OVER

    Private Sub knobmouseover(ByVal sender As PictureBox, ByVal e As System.EventArgs)
        ' Stores the piece in underMouseObj and writes a description into the form title, then
        ' shows the same text in ToolTip1 anchored to the form. The empty Catch discards any
        ' exception from the tooltip. Example: a stop with Tag 5 at (120, 40) gives "PictureBox
        ' DRAWSTOP n° 5 : " plus its name and "  {X=120,Y=40}".
        underMouseObj = sender

        ' Only the drawstop text includes the Tag, which is the 1-based stop number.
        Text = underMouseObj.GetType().Name & " DRAWSTOP n° " &
              underMouseObj.Tag.ToString & " : " & sender.Name
        Text = Text & "  " & underMouseObj.Location.ToString
        Try
            ToolTip1.Show(Text, Me)
        Catch
        End Try
    End Sub

    Private Sub tremulantmouseover(ByVal sender As PictureBox, ByVal e As System.EventArgs)
        ' Same pattern as knobmouseover without the Tag. The Name, "Tremulant " plus the manual
        ' index, identifies which tremulant it is.
        underMouseObj = sender

        Text = underMouseObj.GetType().Name & " TREMULANT : " &
             underMouseObj.Name
        Text = Text & "  " & underMouseObj.Location.ToString
        Try
            ToolTip1.Show(Text, Me)
        Catch

        End Try
    End Sub

    Private Sub couplermouseover(ByVal sender As PictureBox, ByVal e As System.EventArgs)
        ' Shows only the coupler's name and location, so two couplers with the same name can be
        ' told apart only by position.
        underMouseObj = sender

        Text = underMouseObj.GetType().Name & " COUPLER : " & underMouseObj.Name
        Text = Text & "  " & underMouseObj.Location.ToString
        Try
            ToolTip1.Show(Text, Me)
        Catch

        End Try
    End Sub

    Private Sub kbdmouseover(ByVal sender As PictureBox, ByVal e As System.EventArgs)
        ' Shows the manual's name and location. The label and swell box of the same manual carry
        ' the same name.
        underMouseObj = sender

        Text = underMouseObj.GetType().Name & " MANUAL : " & underMouseObj.Name
        Text = Text & "  " & underMouseObj.Location.ToString
        Try
            ToolTip1.Show(Text, Me)
        Catch

        End Try
    End Sub

    Private Sub Labelmouseover(ByVal sender As PictureBox, ByVal e As System.EventArgs)
        ' Shows the label's name and location. The name is the manual's name, so LABEL in the text
        ' is what distinguishes this from the manual itself.
        underMouseObj = sender

        Text = underMouseObj.GetType().Name & " LABEL : " & underMouseObj.Name
        Text = Text & "  " & underMouseObj.Location.ToString
        Try
            ToolTip1.Show(Text, Me)
        Catch

        End Try
    End Sub

    Private Sub SwellboxMouseover(ByVal sender As PictureBox, ByVal e As System.EventArgs)

        ' Shows the swell box's name and location, following the same pattern as the other hover
        ' handlers.
        underMouseObj = sender
        Text = underMouseObj.GetType().Name & " SWELLBOX : " & underMouseObj.Name
        Text = Text & "  " & underMouseObj.Location.ToString
        Try
            ToolTip1.Show(Text, Me)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Disposes the dbug window first, then closes and disposes this form.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dbug.Dispose()
        Close()
        Dispose()
    End Sub


    ''' <summary>
    ''' Handles the second step of a move. This event fires for clicks on the form surface itself,
    ''' not on the child picture boxes. A click on another piece goes to objectMouseDown and changes
    ''' the selection instead.
    ''' </summary>
    Private Sub FastControl_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        Dim c As Point
        c = PointToClient(MousePosition)
        ' The / operator yields a Double and Int rounds it down, so the point snaps to the
        ' top-left of its grid cell. Example with Grid 10: a click at (137, 84) gives (130, 80).
        c.X = (Int(c.X / Grid)) * Grid
        c.Y = (Int(c.Y / Grid)) * Grid

        Try
            ' A Default cursor means no placement is pending, because the piece was already
            ' placed, so the click is ignored. A Hand cursor was set by objectMouseDown; resetting
            ' it means a further background click does nothing until a piece is clicked again. If
            ' selectedObj1 is Nothing, the access throws, the empty Catch swallows it and
            ' execution continues to the next block.
            If selectedObj1.Cursor = Cursors.Default Then
                Return
            Else
                selectedObj1.Cursor = Cursors.Default
                Cursor = selectedObj1.Cursor
            End If
        Catch ex As Exception

        End Try

        Try
            ' DoDragDrop starts a move drag with the piece as its data and returns when the drag
            ' ends. The piece then goes to c, the snapped click point, not to where the mouse was
            ' released. With nothing selected, the access to selectedObj1 throws here, so the
            ' Catch shows the message in French or English and returns before any structure is
            ' written.
            DoDragDrop(selectedObj1, DragDropEffects.Move)
            selectedObj1.Location = c
            selectedObj1.Refresh()


        Catch
            If French Then
                MsgBox("Choisissez d'abord un objet")
            Else
                MsgBox("select an object first")
            End If
            Return
        End Try
        ' Both the forced and the current coordinates are updated. DRAWSTOP uses selectedStopIdx (Tag -
        ' 1). The other categories use Tag directly as the array index.
        Select Case selectedObj1.AccessibleName
            Case "DRAWSTOP"
                ' Writing forced and current coordinates together keeps both fields at the new
                ' place.
                structures.stopKnob(selectedStopIdx).forcedX = c.X
                structures.stopKnob(selectedStopIdx).forcedY = c.Y
                structures.stopKnob(selectedStopIdx).x = c.X
                structures.stopKnob(selectedStopIdx).y = c.Y

            Case "TREMULANT"
                Dim i As Integer = selectedObj1.Tag
                structures.tremulant(i).forcedX = c.X
                structures.tremulant(i).forcedY = c.Y
                structures.tremulant(i).x = c.X
                structures.tremulant(i).y = c.Y
            Case "COUPLER"
                Dim i As Integer = selectedObj1.Tag
                structures.coupler(i).forcedX = c.X
                structures.coupler(i).forcedY = c.Y
                structures.coupler(i).x = c.X
                structures.coupler(i).y = c.Y
            ' Moving a manual also moves its divisionals. X1 and Y follow the manual's top-left,
            ' with Y 40 px lower, and X2 sits 30 px per divisional to the right. Example: a manual
            ' at (200, 300) with 4 divisionals gets X1 = 200, Y = 340 and X2 = 320.
            Case "MANUAL"
                Dim i As Integer = selectedObj1.Tag
                structures.manual(i).forcedX = c.X
                structures.manual(i).forcedY = c.Y
                structures.manual(i).x = c.X
                structures.manual(i).y = c.Y
                structures.manual(i).divisionalsPosX1 = structures.manual(i).x
                structures.manual(i).divisionalsPosY = structures.manual(i).y + 40
                structures.manual(i).divisionalsPosX2 = structures.manual(i).x + 30 * structures.manual(i).numberOfDivisionals

            ' Labels and swell boxes are stored in the manual entry whose index is the Tag, each
            ' in its own forced and position fields.
            Case "LABEL"
                Dim i As Integer = selectedObj1.Tag
                structures.manual(i).labelForcedX = c.X
                structures.manual(i).labelForcedY = c.Y
                structures.manual(i).labelPosX = c.X
                structures.manual(i).labelPosY = c.Y
            Case "SWELLBOX"
                Dim i As Integer = selectedObj1.Tag
                structures.manual(i).swellBoxForcedX = c.X
                structures.manual(i).swellBoxForcedY = c.Y
                structures.manual(i).swellBoxX = c.X
                structures.manual(i).swellBoxY = c.Y


        End Select
    End Sub

    ''' <summary>
    ''' Converts e.KeyCode to Integer and matches it against the Keys values: 112 and 113 are F1 and
    ''' F2, and letters A to Z are 65 to 90, so 66 is B. Each letter command sets an image on the
    ''' selected piece, refreshes it, and stores the matching style ID, the same IDs
    ''' FastControl_Load maps back to images. Only drawstops, tremulants and couplers get an ID
    ''' stored; for a manual, label or swell box only the picture changes.
    ''' </summary>
    Private Sub FastControl_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim j As Integer = CInt(e.KeyCode)
        Try
            Select Case j
                Case 112  ' F1
                    ' Passes Nothing for both arguments, which ButtonHelp_Click does not read.
                    ButtonHelp_Click(Nothing, Nothing)
                Case 113    '  F2
                    debug_fast_control()
                Case 66  '  b black
                    ' The b, r, w and y commands always act. The c, d, e, f, g, h, o, p and u
                    ' commands act only when registred is True and otherwise do nothing.
                    With selectedObj1
                        .AutoSize = True
                        .Image = My.Resources.Stop11_Tab_Black
                        .Refresh()
                        If .AccessibleName Is "DRAWSTOP" Then
                            ' The drawstop Tag is 1-based, so Tag 5 writes stopKnob(4). Tremulant
                            ' and coupler Tags are used as they are.
                            structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 14
                        End If
                        If .AccessibleName Is "TREMULANT" Then
                            structures.tremulant(.Tag).controlStyleID = 14
                        End If
                        If .AccessibleName Is "COUPLER" Then
                            structures.coupler(.Tag).controlStyleID = 14
                        End If
                    End With

                ' The round button images take style IDs 90 to 94: c yellow 90, d green 91, e blue
                ' 92, f red 93, h grey 94.
                Case 67  ' c  YELLOW button
                    If registred Then
                        With selectedObj1
                            .AutoSize = True
                            .Image = My.Resources.Button04_yellow_Large_Off

                            .Refresh()
                            If .AccessibleName = "DRAWSTOP" Then
                                structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 90
                            End If
                            If .AccessibleName = "TREMULANT" Then
                                structures.tremulant(.Tag).controlStyleID = 90
                            End If
                            If .AccessibleName = "COUPLER" Then
                                structures.coupler(.Tag).controlStyleID = 90
                            End If
                        End With
                    End If

                Case 68  '  d ,green
                    If registred Then
                        With selectedObj1
                            .AutoSize = True
                            .Image = My.Resources.Button04_green_Large_Off
                            .Refresh()
                            If .AccessibleName = "DRAWSTOP" Then
                                structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 91
                            End If
                            If .AccessibleName = "TREMULANT" Then
                                structures.tremulant(.Tag).controlStyleID = 91
                            End If
                            If .AccessibleName = "COUPLER" Then
                                structures.coupler(.Tag).controlStyleID = 91
                            End If
                        End With
                    End If

                Case 69  '  e   bleu
                    If registred Then
                        With selectedObj1
                            .AutoSize = True
                            .Image = My.Resources.Button04_blue_Large_Off

                            .Refresh()
                            If .AccessibleName = "DRAWSTOP" Then
                                structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 92
                            End If
                            If .AccessibleName = "TREMULANT" Then
                                structures.tremulant(.Tag).controlStyleID = 92
                            End If
                            If .AccessibleName = "COUPLER" Then
                                structures.coupler(.Tag).controlStyleID = 92
                            End If
                        End With
                    End If
                Case 70  ' f  rouge
                    If registred Then
                        With selectedObj1
                            .AutoSize = True
                            .Image = My.Resources.Button04_Red_Large_Off

                            .Refresh()
                            If .AccessibleName = "DRAWSTOP" Then
                                structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 93
                            End If
                            If .AccessibleName = "TREMULANT" Then
                                structures.tremulant(.Tag).controlStyleID = 93
                            End If
                            If .AccessibleName = "COUPLER" Then
                                structures.coupler(.Tag).controlStyleID = 93
                            End If
                        End With
                    End If
                ' The coloured tab images take IDs 96 to 99: o orange 96, p purple 97, u blue 98,
                ' g green 99.
                Case 71  'g  green
                    With selectedObj1
                        If registred Then
                            .AutoSize = True
                            .Image = My.Resources.Stop99_Tab_Green_Off
                            .Refresh()
                            If .AccessibleName = "DRAWSTOP" Then
                                structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 99
                            End If
                            If .AccessibleName = "TREMULANT" Then
                                structures.tremulant(.Tag).controlStyleID = 99
                            End If
                            If .AccessibleName = "COUPLER" Then
                                structures.coupler(.Tag).controlStyleID = 99
                            End If
                        End If
                    End With
                Case 72  '  h grey
                    If registred Then
                        With selectedObj1
                            .AutoSize = True
                            .Image = My.Resources.Button04_grey_Large_Off

                            .Refresh()
                            If .AccessibleName = "DRAWSTOP" Then
                                structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 94
                            End If
                            If .AccessibleName = "TREMULANT" Then
                                structures.tremulant(.Tag).controlStyleID = 94
                            End If
                            If .AccessibleName = "COUPLER" Then
                                structures.coupler(.Tag).controlStyleID = 94
                            End If
                        End With
                    End If
                Case 79 '  o  orange
                    With selectedObj1
                        If registred Then
                            .AutoSize = True
                            .Image = My.Resources.Stop96_Orange_Red_Off
                            .Refresh()
                            If .AccessibleName = "DRAWSTOP" Then
                                structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 96
                            End If
                            If .AccessibleName = "TREMULANT" Then
                                structures.tremulant(.Tag).controlStyleID = 96
                            End If
                            If .AccessibleName = "COUPLER" Then
                                structures.coupler(.Tag).controlStyleID = 96
                            End If
                        End If
                    End With
                Case 80 '  p  purple
                    With selectedObj1
                        If registred Then
                            .AutoSize = True
                            .Image = My.Resources.Stop97_Tab_Purple_Off
                            .Refresh()
                            If .AccessibleName = "DRAWSTOP" Then
                                structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 97
                            End If
                            If .AccessibleName = "TREMULANT" Then
                                structures.tremulant(.Tag).controlStyleID = 97
                            End If
                            If .AccessibleName = "COUPLER" Then
                                structures.coupler(.Tag).controlStyleID = 97
                            End If
                        End If
                    End With
                ' The basic tabs take IDs 11 to 14: w white 11, r red 12, y yellow 13, b black 14.
                Case 82  ' r  red
                    With selectedObj1
                        .AutoSize = True
                        .Image = My.Resources.Stop09_Tab_Red
                        .Refresh()
                        If .AccessibleName = "DRAWSTOP" Then
                            structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 12
                        End If
                        If .AccessibleName = "TREMULANT" Then
                            structures.tremulant(.Tag).controlStyleID = 12
                        End If
                        If .AccessibleName = "COUPLER" Then
                            structures.coupler(.Tag).controlStyleID = 12
                        End If
                    End With
                Case 85  '  u blue
                    If registred Then
                        With selectedObj1
                            If registred Then
                                .AutoSize = True
                                .Image = My.Resources.Stop98_Tab_Blue_Off
                                .Refresh()
                                If .AccessibleName = "DRAWSTOP" Then
                                    structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 98
                                End If
                                If .AccessibleName = "TREMULANT" Then
                                    structures.tremulant(.Tag).controlStyleID = 98
                                End If
                                If .AccessibleName = "COUPLER" Then
                                    structures.coupler(.Tag).controlStyleID = 98
                                End If
                            End If
                        End With
                    End If
                Case 87  ' w white
                    With selectedObj1
                        .AutoSize = True
                        .Image = My.Resources.Stop08_Tab_White
                        .Refresh()
                        If .AccessibleName = "DRAWSTOP" Then
                            structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 11
                        End If
                        If .AccessibleName = "TREMULANT" Then
                            structures.tremulant(.Tag).controlStyleID = 11
                        End If
                        If .AccessibleName = "COUPLER" Then
                            structures.coupler(.Tag).controlStyleID = 11
                        End If
                    End With
                Case 89 ' y yellow
                    With selectedObj1
                        .AutoSize = True
                        .Image = My.Resources.Stop10_Tab_Yellow
                        .Refresh()
                        If .AccessibleName = "DRAWSTOP" Then
                            structures.stopKnob(CInt(.Tag) - 1).controlStyleID = 13
                        End If
                        If .AccessibleName = "TREMULANT" Then
                            structures.tremulant(.Tag).controlStyleID = 13
                        End If
                        If .AccessibleName = "COUPLER" Then
                            structures.coupler(.Tag).controlStyleID = 13
                        End If
                    End With
                ' These are the remaining letters I, J, K, L, M, N, Q, S, T, V and X, which do
                ' nothing here. Keys that match no case also fall through.
                Case 73, 74, 75, 76, 77, 78, 81, 83, 84, 86, 88
            End Select
        Catch
            ' Any exception raised inside the Select ends here, such as the one from With
            ' selectedObj1 before any piece has been selected. This message is in English only.
            MsgBox("Select an object before pressing b,c,d,e,f,g,h,r,u,w or y.")
        End Try
    End Sub

    ''' <summary>
    ''' This is the first step of a move. It selects the clicked piece, even when MouseHover has
    ''' not fired on it yet.
    ''' </summary>
    Private Sub objectMouseDown(ByVal sender As PictureBox, ByVal e As System.EventArgs)


        ' Runs for every category. ToUpper capitalises the whole description, so the title reads
        ' like "SELECTION : COUPLER N° 3 : " plus the capitalised name. The Hand cursor then arms
        ' FastControl_MouseDown for the next click on the form.
        selectedObj1 = sender
        Text = "SELECTION : " & (selectedObj1.AccessibleName & " n° " & selectedObj1.Tag.ToString _
           & " : " & selectedObj1.Name).ToUpper
        ' Computed for every category, though only drawstops use it, because their Tag is one
        ' above the stopKnob index.
        selectedStopIdx = CInt(selectedObj1.Tag) - 1
        selectedObj1.Cursor = Cursors.Hand
        Cursor = selectedObj1.Cursor

    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        Dim t As String
        ' Builds the help text in French or English depending on the French flag and shows it in a
        ' single message box. F1 in FastControl_KeyDown also calls this method.
        If French Then
            t = "Pour déplacer un objet (clavier, drawstop, tremulant, label, pedale d'expression ou coupleur ) : " & vbCrLf
            t = t & "Placez la souris au dessus de l'objet et cliquez pour le selectionner." & vbCrLf
            t = t & "Puis click gauche à l'endroit où vous voulez placer son angle supérieur gauche." & vbCrLf
            t = t & "La grille fait 10 x 10 pixels, vous pouvez modifier ces valeurs dans l'écran principal." & vbCrLf
            t = t & "Faites de meme pour les autres objets à déplacer." & vbCrLf
            t = t & "IMPORTANT : a la fin, fermez la fenetre et recalculez l'ODF." & vbCrLf
            t = t & vbCrLf & "Pour sauvegarder cette disposition, enregistrez la description de l'orgue dans un fichier COD (menu Organ)."
            t = t & vbCrLf
            t = t & vbCrLf & "Selectionnez un jeu, tremulant ou coupleur, puis pressez b, r, w or y pour changer le bouton en un TAB noir, rouge, blanc ou jaune."
            t = t & vbCrLf & "La version enregistrée permet aussi : g (vert) o (orange) p (pourpre) u (bleu)"
            t = t & vbCrLf & "Pour les boutons ronds : c (jaune), d (vert), e (bleu), f (rouge), h (gris)"
        Else
            t = "To move an object (manual, drawstop, tremulant, label, swell box pdal or coupler ) : " & vbCrLf
            t = t & "Place the cursor of the mouse over the object and click to select it." & vbCrLf
            t = t & "Then left click at the place where you want to place its top left corner." & vbCrLf
            t = t & "The grid is 10 x 10 pixels, you can change this setting in the main window." & vbCrLf
            t = t & "Do it again for other objects you want to move." & vbCrLf
            t = t & "CAUTION : When completed, close the window and re-compute the ODF." & vbCrLf
            t = t & vbCrLf & "To save this layout, please store your organ settings in a .COD file (with the menu Organ)."
            t = t & vbCrLf
            t = t & vbCrLf & "Select a stop, tremulant or coupler, then press b, r, w or y to change the button into a black, red, white or yellow tab."
            t = t & vbCrLf & "With the registred version only : g (green) o (orange) p (purple) u (blue)"
            t = t & vbCrLf & "You can have also buttons : c (yellow), d (green), e (blue), f (red), h (grey)."
            t = t & vbCrLf & "To swap two stops : ""s"" on the 1st one, ""q"" with the mouse over the 2nd one."
        End If
        MsgBox(t)
    End Sub

    ''' <summary>
    ''' Clears dbug.RTB, appends one line per item with its index and coordinates, then shows dbug.
    ''' It scans stop indexes 0 to 48, manuals 0 to 4 and couplers 0 to 29 with fixed bounds rather
    ''' than the nbr_of_ counts that FastControl_Load uses. Stops, couplers and labels are listed
    ''' only when both coordinates are positive; tremulants are listed whenever their manual needs a
    ''' knob.
    ''' </summary>
    Private Sub debug_fast_control()
        Dim i, listedCount, listedBefore As Integer
        Dim p As Point
        dbug.RTB.Text = ""
        For i = 0 To 48
            p.X = structures.stopKnob(i).x
            p.Y = structures.stopKnob(i).y
            If p.X > 0 And p.Y > 0 Then
                dbug.RTB.Text += " Stop " & i & "   x=" & p.X & "   y=" & p.Y _
                    & "   " & structures.stopKnob(i).displayedName & vbNewLine
                listedCount += 1
                ' listedBefore splits the running total into per-category counts. After the stop
                ' loop it equals the number of stops listed, so with 20 stops and 2 tremulants
                ' listedCount reaches 22 and nbOfTremulants becomes 22 - 20 = 2.
                listedBefore = listedCount

            End If
        Next i

        ' TREMULANTS

        For i = 0 To 4
            If structures.manual(i).need_Tremulant_Knob Then
                p.X = structures.tremulant(i).x
                p.Y = structures.tremulant(i).y
                dbug.RTB.Text += " Tremulant " & i & "   x=" & p.X & "   y=" & p.Y _
                       & "   manual n° " & i & vbNewLine
                listedCount += 1
                nbOfTremulants = listedCount - listedBefore
            End If
        Next

        'Couplers

        listedBefore = listedCount
        For i = 0 To 29
            p.X = structures.coupler(i).x
            p.Y = structures.coupler(i).y
            If p.X > 0 And p.Y > 0 Then
                dbug.RTB.Text += " Coupler " & i & "   x=" & p.X & "   y=" & p.Y _
                       & vbNewLine
                listedCount += 1
                nbOfCouplers = listedCount - listedBefore
            End If
        Next

        ' labels

        For i = 0 To 4
            p.X = structures.manual(i).labelPosX
            p.Y = structures.manual(i).labelPosY
            ' Unlike FastControl_Load, labels here are listed only when both label coordinates are
            ' positive, whether or not the manual is activated.
            If p.X > 0 And p.Y > 0 Then
                dbug.RTB.Text += " Label " & i & "   x=" & p.X & "   y=" & p.Y _
                       & vbNewLine
                listedCount += 1
                nbOfLabels += 1
            End If
        Next
        dbug.Show()
    End Sub

    Private Sub CloseTheWindowToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CloseTheWindowToolStripMenuItem1.Click
        ' Behaves like ButtonClose_Click. Coordinates already written to structures stay there
        ' after the form closes, and the help text tells the user to recompute the ODF afterwards.
        dbug.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub MoveCouplersDown(sender As Object, e As EventArgs) Handles MoveDownToolStripMenuItem.Click

        ' Walks every control on the form and shifts each COUPLER piece one Grid step down,
        ' writing forced and current coordinates as FastControl_MouseDown does. The step is added
        ' to the current location without snapping, so a coupler at (133, 80) with Grid 10 goes to
        ' (133, 90). t comes from Controls as Object, so its members are resolved at run time.
        For Each t In Controls
            If t.AccessibleName Is "COUPLER" Then
                Dim c As Point = t.Location
                c.Y += Grid
                t.Location = c
                Dim i As Integer = t.Tag
                structures.coupler(i).forcedX = c.X
                structures.coupler(i).forcedY = c.Y
                structures.coupler(i).x = c.X
                structures.coupler(i).y = c.Y
            End If
        Next
    End Sub
    Private Sub MoveCouplers_Up(sender As Object, e As EventArgs) Handles MoveUpToolStripMenuItem.Click

        ' Y decreases with no lower bound. Repeated presses can bring it to 0 or below, and
        ' FastControl_Load then skips that coupler the next time the form opens, since it requires
        ' both coordinates to be positive.
        For Each t In Controls
            If t.AccessibleName Is "COUPLER" Then
                Dim c As Point = t.Location
                c.Y -= Grid
                t.Location = c
                Dim i As Integer = Val(t.Tag)
                structures.coupler(i).forcedX = c.X
                structures.coupler(i).forcedY = c.Y
                structures.coupler(i).x = c.X
                structures.coupler(i).y = c.Y
            End If
        Next
    End Sub
    Private Sub MoveCouplersLeft(sender As Object, e As EventArgs) Handles MoveCouplerLeft.Click
        ' X decreases with no lower bound. A coupler pushed to X 0 or below is skipped by
        ' FastControl_Load on the next opening.
        For Each t In Controls
            If t.AccessibleName Is "COUPLER" Then
                Dim c As Point = t.Location
                c.X -= Grid
                t.Location = c
                Dim i As Integer = t.Tag
                structures.coupler(i).forcedX = c.X
                structures.coupler(i).forcedY = c.Y
                structures.coupler(i).x = c.X
                structures.coupler(i).y = c.Y
            End If
        Next
    End Sub

    Private Sub MoveCouplersRight(sender As Object, e As EventArgs) Handles MoveRightCouplers.Click
        ' Shifts each coupler one Grid step right with no upper bound; only the X coordinate
        ' changes.
        For Each t In Controls
            If t.AccessibleName Is "COUPLER" Then
                Dim c As Point = t.Location
                c.X += Grid
                t.Location = c
                Dim i As Integer = t.Tag
                structures.coupler(i).forcedX = c.X
                structures.coupler(i).forcedY = c.Y
                structures.coupler(i).x = c.X
                structures.coupler(i).y = c.Y
            End If
        Next
    End Sub
    Private Sub MoveDrawstop_Down(sender As Object, e As EventArgs) Handles MoveDrawstopDown.Click
        ' This is the drawstop version of the coupler group moves. It shifts every DRAWSTOP piece
        ' one Grid step down and writes the stopKnob entry at Tag - 1.
        For Each t In Controls
            If t.accessiblename = "DRAWSTOP" Then
                Dim c As Point = t.location
                c.Y += Grid
                t.location = c
                ' The drawstop Tag is the 1-based stop number, hence the subtraction.
                Dim i As Integer = Val(t.tag) - 1
                structures.stopKnob(i).forcedX = c.X
                structures.stopKnob(i).forcedY = c.Y
                structures.stopKnob(i).x = c.X
                structures.stopKnob(i).y = c.Y
            End If
        Next
    End Sub

    Private Sub MoveDrawstop_Up(sender As Object, e As EventArgs) Handles MoveDrawstopUp.Click
        ' Y can reach 0 or below after repeated presses, after which FastControl_Load no longer
        ' creates that stop's picture box.
        For Each t In Controls
            If t.accessiblename = "DRAWSTOP" Then
                Dim c As Point = t.location
                c.Y -= Grid
                t.location = c
                Dim i As Integer = Val(t.tag) - 1
                structures.stopKnob(i).forcedX = c.X
                structures.stopKnob(i).forcedY = c.Y
                structures.stopKnob(i).x = c.X
                structures.stopKnob(i).y = c.Y
            End If
        Next
    End Sub

    Private Sub MoveDrawstop_Left(sender As Object, e As EventArgs) Handles MoveDrawstopLeft.Click
        ' Same rule as moving up: an X of 0 or below makes FastControl_Load skip the stop next
        ' time.
        For Each t In Controls
            If t.accessiblename = "DRAWSTOP" Then
                Dim c As Point = t.location
                c.X -= Grid
                t.location = c
                Dim i As Integer = Val(t.tag) - 1
                structures.stopKnob(i).forcedX = c.X
                structures.stopKnob(i).forcedY = c.Y
                structures.stopKnob(i).x = c.X
                structures.stopKnob(i).y = c.Y
            End If
        Next
    End Sub
    Private Sub MoveDrawstop_Right(sender As Object, e As EventArgs) Handles MoveDrawstopRight.Click
        ' Shifts all drawstops one Grid step right; only X changes.
        For Each t In Controls
            If t.accessiblename = "DRAWSTOP" Then
                Dim c As Point = t.location
                c.X += Grid
                t.location = c
                Dim i As Integer = Val(t.tag) - 1
                structures.stopKnob(i).forcedX = c.X
                structures.stopKnob(i).forcedY = c.Y
                structures.stopKnob(i).x = c.X
                structures.stopKnob(i).y = c.Y
            End If
        Next
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

    End Sub

    Private Sub MoveDownLabelsMenuItem_Click(sender As Object, e As EventArgs) Handles MoveDownLabelsMenuItem.Click
        ' Labels can only be shifted down here. Each LABEL piece moves one Grid step and writes
        ' labelForced and labelPos of the manual whose index is its Tag.
        For Each t In Controls
            If t.accessiblename = "LABEL" Then
                Dim c As Point = t.location
                c.Y += Grid
                t.location = c
                Dim i As Integer = Val(t.tag)
                structures.manual(i).labelForcedX = c.X
                structures.manual(i).labelForcedY = c.Y
                structures.manual(i).labelPosX = c.X
                structures.manual(i).labelPosY = c.Y
            End If
        Next
    End Sub

End Class
