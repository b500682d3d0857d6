' Edits the company routes kept in corte.txt and switches the FullRoute line in FMGS.INI, both in
' a fixed folder under the user's Documents. At load, FMGS.INI is read into FMGSini_List and sets
' the full-route checkbox. corte.txt is then parsed into the list box, one item per route, each
' item holding space-joined key=value tokens. Picking a route fills the text boxes through
' showSelectedRoute. A save runs validateInput and then saveRouteToListBox, which rebuilds the
' token string from the boxes, and saveFile writes all items back after backing up the old file.
' The shared flags newRoute, newQuickRoute and CoRteChanged decide whether a save appends a route,
' converts a quick route first, or replaces the selected item.
Imports System.IO

Public Class Main_Window

    ''' <summary>
    ''' Set by the new-route button and by the quick-route conversion. While True, the
    ''' duplicate-name check in validateInput applies and a save asks to append the route. It is
    ''' cleared only when the user accepts.
    ''' </summary>
    Dim newRoute As Boolean = False
    ''' <summary>
    ''' Set by the quick-route button. It makes saveRouteToListBox pass the routing text through
    ''' saveQuickRouteToTextBox first, and that method clears it again.
    ''' </summary>
    Dim newQuickRoute As Boolean = False
    ''' <summary>
    ''' StringError starts as Nothing, which VB string comparison treats as "", so the first save
    ''' with no errors still passes the StringError &lt;&gt; "" test.
    ''' </summary>
    Dim filename, StringError, filename_FMGSini As String
    ''' <summary>
    ''' Holds whole "CoRteName=..." tokens in list-box order, rebuilt by allCoRouteNamesFind
    ''' whenever the list changes or before validation.
    ''' </summary>
    Dim allCoRouteNames As New List(Of String)
    ''' <summary>
    ''' The lines of FMGS.INI as last read, kept in order so writeFMGSini can write the file back
    ''' with only the FullRoute line replaced.
    ''' </summary>
    Dim FMGSini_List As New List(Of String)
    ''' <summary>
    ''' True once a save is attempted, a route is deleted or the list is reset. It makes a save
    ''' offer to replace the selected item, and it makes closing the form ask whether to write
    ''' corte.txt.
    ''' </summary>
    Dim CoRteChanged As Boolean = False

    ''' <summary>
    ''' filepath ends with a backslash, so file and folder names are appended to it directly.
    ''' </summary>
    Dim version, filepath As String

    ''' <summary>
    ''' Paths must be set before anything is read. openFMGSini runs before readfile, so a missing
    ''' FMGS.INI ends the program before corte.txt is touched.
    ''' </summary>
    Private Sub Main_Window_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        version = "1.01"
        version_Label.Text = "Version: " & version
        filepath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Aerosoft\AerosoftAirbusExtended\"

        filename_FMGSini = filepath & "FMGS.INI"
        filename = filepath & "corte.txt"

        setToolTips()

        openFMGSini()

        readfile()


    End Sub


    ''' <summary>
    ''' Backs up FMGS.INI, then rewrites it from FMGSini_List with any line that is exactly
    ''' "FullRoute=0" or "FullRoute=1" replaced by setTo. Other lines go out unchanged. If no such
    ''' line exists, the file is rewritten as it was and no message is shown.
    ''' </summary>
    Private Sub writeFMGSini(setTo As String)

        ' Date and time, zero-padded, so that each second has a backup name of its own.
        ' Example: 2026-02-03 09:05:07 gives "20260203090507".
        Dim today As String = Format(Now, "yyyyMMddHHmmss")

        ' The backup folder is shared with saveFile. Copies are named by timestamp and file kind,
        ' so FMGS.ini and corte.txt backups never share a name.
        Dim backupDirname As String = filepath & "CoRte_Backup"

        If Not System.IO.Directory.Exists(backupDirname) Then
            System.IO.Directory.CreateDirectory(backupDirname)
        End If

        ' The copy must come before the StreamWriter opens the file, because opening it for
        ' writing truncates it.
        FileCopy(filename_FMGSini, backupDirname & "\" & today & "_FMGS.ini")

        Dim objWriter As New System.IO.StreamWriter(filename_FMGSini)

        For counter As Integer = 0 To FMGSini_List.Count - 1 Step 1
            If FMGSini_List(counter) = "FullRoute=0" Or FMGSini_List(counter) = "FullRoute=1" Then
                objWriter.WriteLine(setTo)
                MsgBox("FMGS.ini changed to " & setTo)
            Else
                objWriter.WriteLine(FMGSini_List(counter))
            End If
        Next counter

        objWriter.Close()
        ' Re-reading refreshes FMGSini_List, the checkbox and the quick-route button from what was
        ' just written. When the checkbox value changes, its CheckedChanged handler also shows or
        ' hides the full-route fields.
        openFMGSini()

    End Sub


    ''' <summary>
    ''' Reads FMGS.INI line by line and keeps every line. If the file holds both FullRoute lines,
    ''' the later one decides the checkbox state.
    ''' </summary>
    Private Sub openFMGSini()

        Dim line As String
        ' Needed because writeFMGSini calls this again after each write. Without the clear, every
        ' line would be listed and written twice.
        FMGSini_List.Clear()

        ' The End statement stops the process at once, without running FormClosing. This happens
        ' during Load, so there is nothing to save yet.
        If Not My.Computer.FileSystem.FileExists(filename_FMGSini) Then
            MsgBox("FMGS.ini not found in " & filename_FMGSini)
            MsgBox("Program will be terminated! (FMGS.ini not found!)")
            End
        End If

        Try
            Dim objReader As New System.IO.StreamReader(filename_FMGSini)
            Do
                line = objReader.ReadLine()
                ' The Nothing returned at end of file is not kept, so writeFMGSini adds no line.
                ' In VB, Nothing compares equal to "", so empty lines skip the checks below.
                If line IsNot Nothing Then FMGSini_List.Add(line)
                If line <> Nothing Then

                    ' Only exact matches count. A line such as "FullRoute = 1" or one in lower
                    ' case leaves the checkbox and button unchanged.
                    If line = "FullRoute=0" Then
                        fullRoute_CheckBox.Checked = False
                        ' The quick-route button is offered only when FMGS.INI has FullRoute=0.
                        newQuickRoute_Button.Enabled = True
                    End If

                    If line = "FullRoute=1" Then
                        fullRoute_CheckBox.Checked = True
                        newQuickRoute_Button.Enabled = False
                    End If

                End If
            Loop Until line Is Nothing

            objReader.Close()

        Catch E As Exception
            ' Let the user know what went wrong.
            MsgBox(E.ToString())
        End Try

    End Sub


    ''' <summary>
    ''' Sets the static help texts. QuickRouteHide later replaces the routing box text when
    ''' quick-route mode is switched on or off.
    ''' </summary>
    Private Sub setToolTips()
        ToolTip.SetToolTip(availibleRoutes_ListBox, "Shows all Routes in corte.txt. Change active Route with Mouse-Click!")
        ToolTip.SetToolTip(CoRteName_TextBox, "Enter Company Route Name (Example: EDDFLOWW01)")
        ToolTip.SetToolTip(ArptDep_TextBox, "Enter ICAO Code for Departure Airport (Example: EDDF)")
        ToolTip.SetToolTip(ArptArr_TextBox, "Enter ICAO Code for Arrival Airport (Example: LOWW)")

        ToolTip.SetToolTip(RwyDep_TextBox, "Enter Runway for Departure (Example: EDDF07C)")
        ToolTip.SetToolTip(RwyArr_TextBox, "Enter Runway for Arrival (Example: LOWW16)")
        ToolTip.SetToolTip(SID_TextBox, "Enter SID for Departure (Example: SULU8D)")
        ToolTip.SetToolTip(STAR_TextBox, "Enter STAR for Arrival (Example: VENE2W)")
        ToolTip.SetToolTip(RwyArrFINAL_TextBox, "Enter Runway for Final Approach (Example: ILS16)")
        ToolTip.SetToolTip(APPRTrans_TextBox, "Enter Transition for Arrival (Example: NER5L)")

        ToolTip.SetToolTip(fullRoute_CheckBox, "Enables Full Route to enter SID, STAR, etc.")

        ToolTip.SetToolTip(routing_TextBox, "Enter your Route (Example: SULUS-UZ650-VEMUT or SULUS UZ650 VEMUT)")

        ToolTip.SetToolTip(newRoute_Button, "Click to enter a new route")
        ToolTip.SetToolTip(newQuickRoute_Button, "Click to enter a new quickroute (Example: EDDF-SULUS-UZ650-VEMUT-LOWW or EDDF-SULUS UZ650 VEMUT-LOWW)")
        ToolTip.SetToolTip(saveRoute_Button, "Click to save current route")

        ToolTip.SetToolTip(deleteRoute_Button, "Click to delete current route")
        ToolTip.SetToolTip(saveCoRte_Button, "Click to save Changes to corte.txt")

        ToolTip.SetToolTip(jumpRoute_ComboBox, "Select Company Route you want to jump")

    End Sub

    ''' <summary>
    ''' Collects every space-separated token containing "CoRteName=" from every list item. An item
    ''' without such a token adds nothing, and an item with two adds two, so index-for-index
    ''' agreement with the list holds only when each route has exactly one name token.
    ''' </summary>
    Private Sub allCoRouteNamesFind()

        'Do Checks
        allCoRouteNames.Clear()
        For listcount = 0 To availibleRoutes_ListBox.Items.Count - 1 Step 1
            ' readfile leaves a trailing space on each item, so Split yields an empty last token.
            ' The Nothing test skips such tokens.
            Dim splittedroute() As String = Split(availibleRoutes_ListBox.Items.Item(listcount), " ")
            For coRteCounter = 0 To splittedroute.Length - 1 Step 1
                If splittedroute(coRteCounter) <> Nothing Then
                    If splittedroute(coRteCounter).Contains("CoRteName=") Then
                        allCoRouteNames.Add(splittedroute(coRteCounter))
                    End If
                End If
            Next coRteCounter
        Next listcount

    End Sub

    ''' <summary>
    ''' Refills the jump combo with the part after "=" of each stored name; empty names are skipped.
    ''' Setting SelectedIndex to 0 fires SelectedValueChanged when the index actually changes, and
    ''' jumpRoute then selects the route matching the first name.
    ''' </summary>
    Private Sub fillJumpRoute()

        jumpRoute_ComboBox.Items.Clear()
        For listcount = 0 To allCoRouteNames.Count - 1 Step 1
            ' Example: "CoRteName=EDDFLOWW01" splits into "CoRteName" and "EDDFLOWW01".
            Dim splitroute() As String = Split(allCoRouteNames(listcount), "=")
            If splitroute(1) <> "" Then jumpRoute_ComboBox.Items.Add(splitroute(1))
            jumpRoute_ComboBox.SelectedIndex = 0
        Next listcount

    End Sub

    ''' <summary>
    ''' Any line containing "[CoRte" starts a new route, and the lines up to the next header are
    ''' joined into one list item, each followed by a space. Example: lines "[CoRte1]",
    ''' "CoRteName=A", "ArptDep=B", "[CoRte2]", "CoRteName=C" give the items "CoRteName=A ArptDep=B
    ''' " and "CoRteName=C ". Lines before the first header join the first route, and empty lines
    ''' are dropped.
    ''' </summary>
    Private Sub readfile()

        Dim line As String
        Dim coRteCount As Integer = 0
        Dim objReader As StreamReader
        Dim corte As String = ""

        ' OpenFile calls readfile itself when a file is picked. After it returns, the rest of this
        ' method reads the file once more, into the list cleared below.
        If Not My.Computer.FileSystem.FileExists(filename) Then
            MsgBox("CoRte.txt not found in " & filename)
            OpenFile()
        End If
        availibleRoutes_ListBox.Items.Clear()

        filename_Label.Text = filename

        Try
            objReader = New System.IO.StreamReader(filename)
            Do
                line = objReader.ReadLine
                If line <> Nothing Then
                    ' The number inside the header is never read. Routes take their order from the
                    ' file, and saveFile renumbers them from 1.
                    If line.Contains("[CoRte") Then coRteCount = coRteCount + 1

                    ' The first header only starts counting. Each later header closes the route
                    ' collected so far.
                    If coRteCount > 1 And line.Contains("[CoRte") Then
                        availibleRoutes_ListBox.Items.Add(corte)
                        corte = ""
                    End If

                    If Not line.Contains("[CoRte") Then corte = corte & line & " "
                End If
            Loop Until line Is Nothing
            objReader.Close()

        Catch E As Exception
            ' Let the user know what went wrong.
            MsgBox(E.ToString())
        End Try
        ' The last route has no header after it, so it is added once the loop ends. If the file
        ' could not be read, this is the one empty route that the list always holds.
        availibleRoutes_ListBox.Items.Add(corte)

        ' The list holds at least one item here, so index 0 is valid. The names must be rebuilt
        ' before fillJumpRoute, which reads them.
        availibleRoutes_ListBox.SelectedIndex = 0
        showSelectedRoute()
        allCoRouteNamesFind()
        fillJumpRoute()

    End Sub

    ''' <summary>
    ''' Assigning Nothing to Text leaves each box empty.
    ''' </summary>
    Private Sub clearTextBoxes()
        CoRteName_TextBox.Text = Nothing
        ArptDep_TextBox.Text = Nothing
        ArptArr_TextBox.Text = Nothing
        RwyDep_TextBox.Text = Nothing
        RwyArr_TextBox.Text = Nothing
        RwyArrFINAL_TextBox.Text = Nothing
        SID_TextBox.Text = Nothing
        STAR_TextBox.Text = Nothing
        APPRTrans_TextBox.Text = Nothing
        routing_TextBox.Text = Nothing
    End Sub

    ''' <summary>
    ''' Splits the selected item at spaces and each token at "=", then routes the value to its box.
    ''' Airway tokens rebuild the routing line: the FROM of airway 1 starts it, and each TO appends
    ''' the airway and its end point. Example: "Airway1=UZ650 Airway1FROM=SULUS Airway1TO=VEMUT
    ''' Airway2=UZ37 Airway2FROM=VEMUT Airway2TO=BUDEX" gives "SULUS UZ650 VEMUT UZ37 BUDEX".
    ''' </summary>
    Private Sub showSelectedRoute()

        Dim hasFullRoute As Boolean = False
        Dim lastWaypoint As String = ""
        Dim airwayCounter As Integer
        ' Undoes the locking set by QuickRouteHide(True). The visibility of the full-route fields
        ' is left as it is.
        CoRteName_TextBox.ReadOnly = False
        ArptDep_TextBox.ReadOnly = False
        ArptArr_TextBox.ReadOnly = False

        ' ListBox.Text is the selected item's text. With no selection it is empty, and all boxes
        ' end up empty.
        Dim routeList() As String = Split(availibleRoutes_ListBox.Text, " ")

        clearTextBoxes()

        For counter As Integer = 0 To routeList.Length - 1 Step 1

            If routeList(counter) = Nothing Then
            Else
                Dim currentLine As String = routeList(counter)

                Dim keyValue() As String = Split(currentLine, "=")

                ' Route Name
                If currentLine.Contains("CoRteName") Then
                    ' Airway numbering is matched from 1 and reset when the name token is seen.
                    ' Routes written by saveRouteToListBox start with that token.
                    airwayCounter = 1
                    CoRteName_TextBox.Text = keyValue(1)
                Else
                    Select Case keyValue(0)
                        Case "ArptDep"
                            ArptDep_TextBox.Text = keyValue(1)
                        Case "ArptArr"
                            ArptArr_TextBox.Text = keyValue(1)
                        Case "RwyDep"
                            RwyDep_TextBox.Text = keyValue(1)
                            hasFullRoute = True
                        Case "RwyArr"
                            RwyArr_TextBox.Text = keyValue(1)
                        Case "RwyArrFINAL"
                            RwyArrFINAL_TextBox.Text = keyValue(1)
                        Case "SID"
                            SID_TextBox.Text = keyValue(1)
                        Case "STAR"
                            STAR_TextBox.Text = keyValue(1)
                        Case "APPR_Trans"
                            APPRTrans_TextBox.Text = keyValue(1)
                    End Select

                    If keyValue(0).Contains("Airway") Then
                        Select Case keyValue(0)
                            ' Only tokens carrying the current number match, so airways must come
                            ' in ascending order with TO last, as saveRouteToListBox writes them.
                            ' Any other airway token is ignored.
                            Case "Airway" & airwayCounter
                                lastWaypoint = keyValue(1)
                            Case "Airway" & airwayCounter & "FROM"
                                ' Later FROM values are skipped, since each repeats the previous
                                ' TO already on the line.
                                If airwayCounter = 1 Then
                                    routing_TextBox.Text = keyValue(1)
                                End If
                            Case "Airway" & airwayCounter & "TO"
                                ' lastWaypoint holds the airway name from the "AirwayN=" token, so
                                ' each step appends " airway endpoint".
                                routing_TextBox.Text = routing_TextBox.Text & " " & lastWaypoint & " " & keyValue(1)
                                airwayCounter = airwayCounter + 1
                        End Select
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reloading the boxes on click discards any unsaved edits in them.
    ''' </summary>
    Private Sub availibleRoutes_ListBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles availibleRoutes_ListBox.MouseClick
        showSelectedRoute()
    End Sub


    ''' <summary>
    ''' Hiding only affects visibility; the boxes keep their text. Whether they are checked and
    ''' written depends on the checkbox, not on visibility.
    ''' </summary>
    Private Sub hideFullroute(hideFullRoute As Boolean)

        If hideFullRoute = True Then
            RwyDep_Label.Hide()
            RwyDep_TextBox.Hide()

            SID_Label.Hide()
            SID_TextBox.Hide()

            RwyArr_Label.Hide()
            RwyArr_TextBox.Hide()

            STAR_Label.Hide()
            STAR_TextBox.Hide()

            RwyArrFINAL_Label.Hide()
            RwyArrFINAL_TextBox.Hide()

            APPRTrans_Label.Hide()
            APPRTrans_TextBox.Hide()

        Else
            RwyDep_Label.Show()
            RwyDep_TextBox.Show()

            SID_Label.Show()
            SID_TextBox.Show()

            RwyArr_Label.Show()
            RwyArr_TextBox.Show()

            STAR_Label.Show()
            STAR_TextBox.Show()

            RwyArrFINAL_Label.Show()
            RwyArrFINAL_TextBox.Show()

            APPRTrans_Label.Show()
            APPRTrans_TextBox.Show()
        End If

    End Sub

    ''' <summary>
    ''' The checkbox only changes which fields are shown and used. FMGS.INI changes only through the
    ''' two FullRoute menu items.
    ''' </summary>
    Private Sub fullRoute_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles fullRoute_CheckBox.CheckedChanged

        If fullRoute_CheckBox.Checked = False Then
            hideFullroute(True)
        Else
            hideFullroute(False)
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the routing text before checking it. It uppercases the text and drops empty, "SID"
    ''' and "STAR" tokens. DCT becomes DIRECT except as the first or last token, and a trailing DCT
    ''' is removed, as is a separator left at the end. "-" is the separator if the text contains
    ''' one, otherwise space. Errors are appended to StringError, which the caller shows and clears.
    ''' </summary>
    Private Sub validateInput()

        ' The names are refreshed first, so the duplicate check sees routes added, deleted or
        ' reset since the last read.
        allCoRouteNamesFind()

        Dim routeSplit() As String = Nothing
        Dim routeSplit_Airway() As String
        Dim waypointsplit As String
        Dim airwaysplit As String

        ' A single hyphen anywhere makes "-" the separator for the whole text, and spaces then
        ' stay inside tokens. Example: "SULUS UZ650-VEMUT" splits into "SULUS UZ650" and "VEMUT".
        If routing_TextBox.Text.Contains("-") Then
            waypointsplit = "-"
        Else
            waypointsplit = " "
        End If

        ' Replace text to insert
        routeSplit = Split(UCase(routing_TextBox.Text), waypointsplit)
        routing_TextBox.Text = ""

        For counter = 0 To routeSplit.Length - 1 Step 1

            ' For getting Back SID and STAR
            If routeSplit(counter) <> Nothing And routeSplit(counter) <> "SID" And routeSplit(counter) <> "STAR" Then
                If (counter = 0) Then
                    routing_TextBox.Text = routeSplit(counter)
                Else
                    If routeSplit(counter) = "DCT" Then
                        If counter + 1 <> routeSplit.Length Then routing_TextBox.Text = routing_TextBox.Text & "DIRECT"
                    Else
                        routing_TextBox.Text = routing_TextBox.Text & routeSplit(counter)
                    End If
                End If

                ' The separator is added after every kept token except the one at the last index.
                ' Skipped tokens add none, so a dropped last token leaves a separator at the end.
                If counter <> (routeSplit.Length - 1) Then routing_TextBox.Text = routing_TextBox.Text & waypointsplit

            End If
        Next counter

        routing_TextBox.Text = RTrim(routing_TextBox.Text).TrimEnd(waypointsplit)
        ' Removes leading spaces, which stay inside the first token when the separator is "-".
        routing_TextBox.Text = LTrim(routing_TextBox.Text)

        ' Route Name Input Issues
        If CoRteName_TextBox.Text = Nothing Then
            CoRteName_TextBox.BackColor = Color.Yellow
            StringError = StringError & "- CoRteName is empty!" & vbNewLine
        Else
            ' The duplicate check applies only to new routes. It compares the upper-cased name
            ' with stored tokens, which keep the case they had in the file.
            If allCoRouteNames.Contains("CoRteName=" & UCase(CoRteName_TextBox.Text)) And newRoute = True Then
                CoRteName_TextBox.BackColor = Color.Yellow
                StringError = StringError & "- Company Route Name already in use!" & vbNewLine
            Else
                ' Empty text was handled above, so this enforces exactly 10 characters. That keeps
                ' Substring(8, 2) below in range.
                If CoRteName_TextBox.TextLength > 0 And CoRteName_TextBox.TextLength <> 10 Then
                    CoRteName_TextBox.BackColor = Color.Yellow
                    StringError = StringError & "- Company Route Name must have 10 Characters. (Example: EDDSEDDL01)" & vbNewLine
                Else
                    If CoRteName_TextBox.Text.Contains(" ") Then
                        StringError = StringError & "- Company Route Name can not contain 'spaces' (Example: ED S)" & vbNewLine
                        CoRteName_TextBox.BackColor = Color.Yellow
                    Else
                        ' Checks the last two characters: "EDDFLOWW01" passes, "EDDFLOWW0A" fails.
                        If Not (IsNumeric(CoRteName_TextBox.Text.Substring(8, 2))) Then
                            StringError = StringError & "- Company Route Name must have 2 numbers at the end. Example: EDDSEDDL01" & vbNewLine
                            CoRteName_TextBox.BackColor = Color.Yellow
                        Else
                            ' Setting BackColor to Nothing clears the yellow highlight back to the
                            ' control's default color.
                            CoRteName_TextBox.BackColor = Nothing
                        End If
                    End If
                End If
            End If
        End If

        ' ICAO Departure Input Issuses
        If ArptDep_TextBox.Text = Nothing Then
            ArptDep_TextBox.BackColor = Color.Yellow
            StringError = StringError & "- ICAO Departure is empty!" & vbNewLine
        Else
            ' Only the length of 4 and the absence of spaces are checked; the letters themselves
            ' are not.
            If ArptDep_TextBox.TextLength > 0 And ArptDep_TextBox.TextLength <> 4 Then
                ArptDep_TextBox.BackColor = Color.Yellow
                StringError = StringError & "- ICAO Departure must have 4 Characters" & vbNewLine
            Else
                If ArptDep_TextBox.Text.Contains(" ") Then
                    StringError = StringError & "- ICAO Departure can not contain 'spaces' (Example: ED S)" & vbNewLine
                    ArptDep_TextBox.BackColor = Color.Yellow
                Else
                    ArptDep_TextBox.BackColor = Nothing
                End If
            End If
        End If

        ' ICAO Arrival Input Issues
        If ArptArr_TextBox.Text = Nothing Then
            ArptArr_TextBox.BackColor = Color.Yellow
            StringError = StringError & "- ICAO Arrival is empty!" & vbNewLine
        Else
            If ArptArr_TextBox.TextLength > 0 And ArptArr_TextBox.TextLength <> 4 Then
                ArptArr_TextBox.BackColor = Color.Yellow
                StringError = StringError & "- ICAO Arrival must have 4 Characters" & vbNewLine
            Else
                If ArptArr_TextBox.Text.Contains(" ") Then
                    StringError = StringError & "- ICAO Arrival can not contain 'spaces' (Example: ED S)" & vbNewLine
                    ArptArr_TextBox.BackColor = Color.Yellow
                Else
                    ArptArr_TextBox.BackColor = Nothing
                End If
            End If
        End If

        'Route Input Issues
        If routing_TextBox.Text = Nothing Then
            StringError = StringError & "- Route is empty!" & vbNewLine
            routing_TextBox.BackColor = Color.Yellow

        Else
            ' The separator is chosen again from the rewritten text.
            If routing_TextBox.Text.Contains("-") Then
                airwaysplit = "-"
            Else
                airwaysplit = " "
            End If

            ' Counting examples: "SULUS-UZ650-VEMUT" has 3 entries and passes. "SULUS-UZ650" has 2
            ' and fails the minimum. "A-B-C-D" has 4, an even count, and fails. Any odd count of 3
            ' or more passes.
            routeSplit_Airway = Split(routing_TextBox.Text, airwaysplit)
            If routeSplit_Airway.Count < 3 Then
                StringError = StringError & "- Route must contain at least WAYPOINT-AIRWAY-WAYPOINT (KUMIK-T211-ADOKU)" & vbNewLine
                routing_TextBox.BackColor = Color.Yellow
            Else
                If routeSplit_Airway.Count Mod 2 = 0 Then
                    StringError = StringError & "- Route must end with a waypoint (odd number of entrys like KUMIK-T211-ADOKU)" & vbNewLine
                    routing_TextBox.BackColor = Color.Yellow
                Else
                    routing_TextBox.BackColor = Nothing
                End If
            End If
        End If

        ' Of the full-route fields, only the departure runway is required; the others may be empty
        ' but must have no spaces.
        If fullRoute_CheckBox.Checked = True Then

            ' Departure Runway Input Issues
            If RwyDep_TextBox.Text = Nothing Then
                RwyDep_TextBox.BackColor = Color.Yellow
                StringError = StringError & "- Runway Departure is empty!" & vbNewLine
            Else
                If RwyDep_TextBox.Text.Contains(" ") Then
                    StringError = StringError & "- Runway Departure can not contain 'spaces' (Example: EDDS 07)" & vbNewLine
                    RwyDep_TextBox.BackColor = Color.Yellow
                Else
                    RwyDep_TextBox.BackColor = Nothing
                End If
            End If

            ' Arrival Runway Input Issues
            If RwyArr_TextBox.Text.Contains(" ") Then
                StringError = StringError & "- Runway Arrival can not contain 'spaces' (Example: EDDS 07)" & vbNewLine
                RwyArr_TextBox.BackColor = Color.Yellow
            Else
                RwyArr_TextBox.BackColor = Nothing
            End If

            ' Arrival FINAL RUNWAY Input Issues
            If RwyArrFINAL_TextBox.Text.Contains(" ") Then
                StringError = StringError & "- Arrival Final Runway can not contain 'spaces'" & vbNewLine
                RwyArrFINAL_TextBox.BackColor = Color.Yellow
            Else
                RwyArrFINAL_TextBox.BackColor = Nothing
            End If

            ' SID Input Issues
            If SID_TextBox.Text.Contains(" ") Then
                StringError = StringError & "- SID can not contain 'spaces'" & vbNewLine
                SID_TextBox.BackColor = Color.Yellow
            Else
                SID_TextBox.BackColor = Nothing
            End If

            ' STAR Input Issues
            If STAR_TextBox.Text.Contains(" ") Then
                StringError = StringError & "- STAR can not contain 'spaces'" & vbNewLine
                STAR_TextBox.BackColor = Color.Yellow
            Else
                STAR_TextBox.BackColor = Nothing
            End If

            ' APPR_TRANS Input Issues
            If APPRTrans_TextBox.Text.Contains(" ") Then
                StringError = StringError & "- Transition can not contain 'spaces'" & vbNewLine
                APPRTrans_TextBox.BackColor = Color.Yellow
            Else
                APPRTrans_TextBox.BackColor = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' Splits a quick route by fixed positions. The first 4 characters are the departure, the last
    ''' 4 are the arrival, and the middle runs from index 5 for Length - 10 characters. Example:
    ''' "EDDF-SULUS-UZ650-VEMUT-LOWW" (27 chars) gives EDDF, Substring(5, 17) = "SULUS-UZ650-VEMUT",
    ''' and LOWW, so the name is "EDDFLOWW01". The input needs at least 10 characters and a
    ''' one-character separator on each side. Shorter input is left in the fields as it is, and
    ''' the validation then reports what is missing.
    ''' </summary>
    Private Sub saveQuickRouteToTextBox()

        Dim routeToSave(3) As String
        Dim routeLength As Integer

        ' Swapping the flags makes the call to saveRouteToListBox below take its normal branch and
        ' treat the result as a new route, including the duplicate-name check.
        newQuickRoute = False
        newRoute = True

        routeLength = routing_TextBox.Text.Length
        If routeLength >= 10 Then
            routeToSave(0) = routing_TextBox.Text.Substring(0, 4)
            routeToSave(1) = routing_TextBox.Text.Substring(5, routeLength - 10)
            routeToSave(2) = routing_TextBox.Text.Substring(routeLength - 4, 4)


            ' The name always ends in "01". If that name already exists, validation reports it as
            ' in use.
            CoRteName_TextBox.Text = routeToSave(0) & routeToSave(2) & "01"
            ArptDep_TextBox.Text = routeToSave(0)
            ArptArr_TextBox.Text = routeToSave(2)
            routing_TextBox.Text = routeToSave(1)
        End If

        ' QuickRouteHide(False) shows the full-route fields, so hiding them must come after it.
        QuickRouteHide(False)
        hideFullroute(True)

        ' If validation fails, the fields stay filled and unlocked with newRoute still True, so
        ' the user can correct them and save normally.
        saveRouteToListBox()

    End Sub

    ''' <summary>
    ''' Builds one token string from the boxes: name, airports, the filled full-route fields, then
    ''' airway triples. If newRoute is set, it asks whether to append the route. If CoRteChanged is
    ''' still set afterwards, it asks whether to replace the selected item. Declining the append
    ''' leaves CoRteChanged set, so the replace prompt follows with the same string.
    ''' </summary>
    Private Sub saveRouteToListBox()

        If newQuickRoute = True Then
            saveQuickRouteToTextBox()
        Else
            Dim CurAirway As String = ""
            Dim PrevWaypoint As String = ""
            Dim counter As Integer = 1
            Dim AirwayCounter As Integer = 1
            Dim newRouteTowrite As String
            Dim updateCoRte As String
            Dim routeToWrite() As String

            validateInput()

            If StringError <> "" Then
                MsgBox(StringError, , "Errors found!")
                StringError = ""
            Else
                newRouteTowrite = "CoRteName=" & UCase(CoRteName_TextBox.Text)
                newRouteTowrite = newRouteTowrite & " ArptDep=" & UCase(ArptDep_TextBox.Text)
                newRouteTowrite = newRouteTowrite & " ArptArr=" & UCase(ArptArr_TextBox.Text)

                ' Full Routing
                If fullRoute_CheckBox.Checked Then
                    ' Empty boxes are left out, so only filled full-route fields become keys.
                    If UCase(RwyDep_TextBox.Text) <> Nothing Then newRouteTowrite = newRouteTowrite & " RwyDep=" & UCase(RwyDep_TextBox.Text)
                    If UCase(RwyArr_TextBox.Text) <> Nothing Then newRouteTowrite = newRouteTowrite & " RwyArr=" & UCase(RwyArr_TextBox.Text)
                    If UCase(RwyArrFINAL_TextBox.Text) <> Nothing Then newRouteTowrite = newRouteTowrite & " RwyArrFINAL=" & UCase(RwyArrFINAL_TextBox.Text)
                    If UCase(SID_TextBox.Text) <> Nothing Then newRouteTowrite = newRouteTowrite & " SID=" & UCase(SID_TextBox.Text)
                    If UCase(STAR_TextBox.Text) <> Nothing Then newRouteTowrite = newRouteTowrite & " STAR=" & UCase(STAR_TextBox.Text)
                    If UCase(APPRTrans_TextBox.Text) <> Nothing Then newRouteTowrite = newRouteTowrite & " APPR_Trans=" & UCase(APPRTrans_TextBox.Text)
                End If

                ' Route Interpreting
                If routing_TextBox.Text.Contains("-") Then
                    routeToWrite = Split(UCase(routing_TextBox.Text), "-")
                Else
                    routeToWrite = Split(UCase(routing_TextBox.Text), " ")
                End If

                ' For getting Back SID and STAR
                For counter_Read = 0 To routeToWrite.Length - 1 Step 1
                    ' counter works as a small state machine: 1 expects the start point, then 2
                    ' (airway) and 3 (end point) alternate. Example: "SULUS UZ650 VEMUT UZ37
                    ' BUDEX" gives Airway1 UZ650 SULUS to VEMUT and Airway2 UZ37 VEMUT to BUDEX. A
                    ' trailing airway with no end point is not written. DIRECT counts as an airway
                    ' token.
                    If routeToWrite(counter_Read) <> Nothing And routeToWrite(counter_Read) <> "SID" And routeToWrite(counter_Read) <> "STAR" Then

                        Select Case counter

                            Case 1
                                PrevWaypoint = routeToWrite(counter_Read)
                                If PrevWaypoint = "DCT" Then PrevWaypoint = "DIRECT"
                                counter = 2

                            Case 2
                                CurAirway = routeToWrite(counter_Read)
                                counter = 3

                            Case 3
                                Dim curWaypoint As String = routeToWrite(counter_Read)
                                counter = 2

                                newRouteTowrite = newRouteTowrite & " Airway" & AirwayCounter & "=" & CurAirway
                                newRouteTowrite = newRouteTowrite & " Airway" & AirwayCounter & "FROM=" & PrevWaypoint
                                newRouteTowrite = newRouteTowrite & " Airway" & AirwayCounter & "TO=" & curWaypoint
                                PrevWaypoint = curWaypoint
                                AirwayCounter = AirwayCounter + 1

                        End Select
                    End If

                Next counter_Read

                ' Accepting the append also clears CoRteChanged, so the replace prompt below is
                ' skipped.
                If newRoute = True Then
                    updateCoRte = MsgBox("Create new route?", MsgBoxStyle.YesNo, "Create new route...")
                    If updateCoRte = vbYes Then
                        availibleRoutes_ListBox.Items.Add(newRouteTowrite)
                        allCoRouteNamesFind()
                        fillJumpRoute()
                        ' Setting SelectedIndex in code does not run the mouse or key handlers, so
                        ' showSelectedRoute is called explicitly.
                        availibleRoutes_ListBox.SelectedIndex = availibleRoutes_ListBox.Items.Count - 1
                        newRoute = False
                        CoRteChanged = False
                        showSelectedRoute()
                    End If
                End If

                If CoRteChanged = True Then
                    updateCoRte = MsgBox("Save changes in current route?", MsgBoxStyle.YesNo, "Save changes...")
                    If updateCoRte = vbYes Then
                        ' With nothing selected, the first route is the one replaced.
                        If availibleRoutes_ListBox.SelectedIndex < 0 Then availibleRoutes_ListBox.SelectedIndex = 0
                        With availibleRoutes_ListBox
                            .Items.Item(.SelectedIndex) = newRouteTowrite
                        End With
                        CoRteChanged = False
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' At least one route is always kept, which readfile and showSelectedRoute rely on for index 0.
    ''' The removal only changes the list; the file is written when the user saves.
    ''' </summary>
    Private Sub deleteSelectedRoute()

        If availibleRoutes_ListBox.Items.Count > 1 Then
            Dim updateCoRte As String = MsgBox("Delete current route?", MsgBoxStyle.YesNo, "Save changes...")
            If updateCoRte = vbYes Then
                availibleRoutes_ListBox.Items.Remove(availibleRoutes_ListBox.SelectedItem)
                CoRteChanged = True
                allCoRouteNamesFind()
                fillJumpRoute()
            End If

        Else
            MsgBox("Minimum must be one Route!")
        End If

    End Sub


    ''' <summary>
    ''' Marks the next save as an addition. The list selection stays where it was.
    ''' </summary>
    Private Sub newRoute_Button_Click(sender As Object, e As EventArgs) Handles newRoute_Button.Click
        newRoute = True
        clearTextBoxes()
        CoRteName_TextBox.Select()
    End Sub

    ''' <summary>
    ''' Setting CoRteChanged first makes the save offer to replace the selected item. Only the list
    ''' changes; the file is not written.
    ''' </summary>
    Private Sub saveRoute_Button_Click(sender As Object, e As EventArgs) Handles saveRoute_Button.Click
        CoRteChanged = True
        saveRouteToListBox()
    End Sub

    Private Sub deleteRoute_Button_Click(sender As Object, e As EventArgs) Handles deleteRoute_Button.Click
        deleteSelectedRoute()
    End Sub

    ''' <summary>
    ''' Application.Exit raises FormClosing, so the unsaved-changes prompt still appears.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' A picked file becomes the path for later reads and saves, and readfile reloads the list from
    ''' it. Cancelling leaves filename unchanged.
    ''' </summary>
    Private Sub OpenFile()

        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.InitialDirectory = filepath
        openFileDialog1.Filter = "CoRte.txt|corte.txt"

        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True
        openFileDialog1.ShowDialog()

        ' FileName is empty when the dialog is cancelled.
        If openFileDialog1.FileName <> Nothing Then
            filename = openFileDialog1.FileName
            readfile()
        End If

    End Sub

    ''' <summary>
    ''' Writes each item as a "[CoRteN]" header numbered by position from 1, followed by one token
    ''' per line, with a blank line between routes. Example: the item "CoRteName=A ArptDep=B "
    ''' becomes "[CoRte1]", "CoRteName=A", "ArptDep=B". readfile reads that format back into the
    ''' same item.
    ''' </summary>
    Private Sub saveFile()

        Dim today As String = Format(Now, "yyyyMMddHHmmss")
        Dim backupDirname As String = filepath & "CoRte_Backup"

        If Not System.IO.Directory.Exists(backupDirname) Then
            System.IO.Directory.CreateDirectory(backupDirname)
        End If

        ' As in writeFMGSini, the copy comes before the writer truncates the file. A corte.txt
        ' that is not there yet (none was picked at start) has nothing to back up.
        If My.Computer.FileSystem.FileExists(filename) Then FileCopy(filename, backupDirname & "\" & today & "_corte.txt")

        Dim objWriter As New System.IO.StreamWriter(filename)

        Dim route() As String

        For listcount = 0 To availibleRoutes_ListBox.Items.Count - 1 Step 1
            route = Split(availibleRoutes_ListBox.Items.Item(listcount), " ")
            For coRteCounter = 0 To route.Length - 1 Step 1
                If route(coRteCounter) <> Nothing Then
                    If coRteCounter = 0 Then
                        If listcount > 0 Then objWriter.WriteLine("")
                        objWriter.WriteLine("[CoRte" & listcount + 1 & "]")
                    End If
                    objWriter.WriteLine(route(coRteCounter))
                End If
            Next coRteCounter
        Next listcount

        objWriter.Close()
        ' Cleared so that closing the form no longer asks to save.
        CoRteChanged = False
    End Sub

    Private Sub ResetFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetFileToolStripMenuItem.Click
        resetCoRteDefault()
    End Sub

    ''' <summary>
    ''' The current boxes are saved into the list first. saveFile runs even when validation reports
    ''' errors, writing the list as it stands.
    ''' </summary>
    Private Sub SaveFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveFileToolStripMenuItem.Click
        CoRteChanged = True
        saveRouteToListBox()
        saveFile()
    End Sub

    Private Sub OpenFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFileToolStripMenuItem.Click
        OpenFile()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("Version: " & version & " - by Jane Sample (jane.sample@mail.example)")
    End Sub

    ''' <summary>
    ''' Only asks; answering No still closes the form and drops the unsaved changes.
    ''' </summary>
    Private Sub Main_Window_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If CoRteChanged = True Then
            Dim updateCoRte As String = MsgBox("Do you want to save your changes to corte.txt?", MsgBoxStyle.YesNo, "Save Changes?")
            If updateCoRte = vbYes Then
                saveFile()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replaces the whole list with one built-in route. The file changes only when the user saves,
    ''' and CoRteChanged makes closing ask about it.
    ''' </summary>
    Private Sub resetCoRteDefault()

        Dim updateCoRte As String = MsgBox("Do you want to reset corte.txt to Aerosoft Default?", MsgBoxStyle.YesNo, "Save Changes?")
        If updateCoRte = vbYes Then
            availibleRoutes_ListBox.Items.Clear()
            availibleRoutes_ListBox.Items.Add("CoRteName=EDDFLOWW01 ArptDep=EDDF ArptArr=LOWW RwyDep=EDDF07C RwyArr=LOWW16 RwyArrFINAL=ILS16 SID=SULU8D STAR=VENE2W APPR_Trans=NER5L" & " " &
                                              "Airway1=UZ650 Airway1FROM=SULUS Airway1TO=VEMUT Airway2=UZ37 Airway2FROM=VEMUT Airway2TO=BUDEX Airway3=UZ205 Airway3FROM=BUDEX Airway3TO=VENEN")
            CoRteChanged = True
            allCoRouteNamesFind()
            fillJumpRoute()
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as the Save menu item: save the boxes into the list, then write the whole
    ''' file.
    ''' </summary>
    Private Sub saveCoRte_Button_Click(sender As Object, e As EventArgs) Handles saveCoRte_Button.Click
        CoRteChanged = True
        saveRouteToListBox()
        saveFile()
    End Sub

    ''' <summary>
    ''' True locks the name and airport boxes, since saveQuickRouteToTextBox fills them from the
    ''' routing text, and hides the full-route fields. False unlocks them and shows those fields
    ''' again.
    ''' </summary>
    Private Sub QuickRouteHide(ByVal HideInput As Boolean)

        If HideInput = True Then
            ToolTip.SetToolTip(routing_TextBox, "Enter your Quick Route (Example: EDDF-SULUS-UZ650-VEMUT-LOWW or EDDF SULUS UZ650 VEMUT LOWW)")
            CoRteName_TextBox.ReadOnly = True
            ArptDep_TextBox.ReadOnly = True
            ArptArr_TextBox.ReadOnly = True
            hideFullroute(True)
        Else
            ToolTip.SetToolTip(routing_TextBox, "Enter your Route (Example: SULUS-UZ650-VEMUT or SULUS UZ650 VEMUT)")
            CoRteName_TextBox.ReadOnly = False
            ArptDep_TextBox.ReadOnly = False
            ArptArr_TextBox.ReadOnly = False
            hideFullroute(False)
        End If

    End Sub

    ''' <summary>
    ''' The order is flag, lock, clear, then focus the routing box. Pressing Enter there starts the
    ''' save through its KeyPress handler.
    ''' </summary>
    Private Sub newQuickRoute_Button_Click(sender As Object, e As EventArgs) Handles newQuickRoute_Button.Click
        newQuickRoute = True
        QuickRouteHide(True)
        clearTextBoxes()
        routing_TextBox.Select()
    End Sub

    ''' <summary>
    ''' Assumes allCoRouteNames has one entry per list item, in the same order as the list. The
    ''' match uses Contains, so empty combo text matches the first route. The loop runs over the
    ''' names, as the empty route of an unread corte.txt has none.
    ''' </summary>
    Private Sub jumpRoute()

        Dim jumpRouteName As String = jumpRoute_ComboBox.Text
        For listcount = 0 To allCoRouteNames.Count - 1 Step 1
            ' Because Contains is used, partial text finds the first route whose name token
            ' includes it. Example: typing "LOWW" selects the route with "CoRteName=EDDFLOWW01".
            If allCoRouteNames(listcount).Contains(jumpRouteName) Then
                availibleRoutes_ListBox.SelectedIndex = listcount
                showSelectedRoute()
                Exit For
            End If
        Next listcount

    End Sub

    ''' <summary>
    ''' KeyDown runs before an arrow key moves the selection, so KeyUp is what refreshes the boxes
    ''' to the new route.
    ''' </summary>
    Private Sub availibleRoutes_ListBox_KeyDown(sender As Object, e As KeyEventArgs) Handles availibleRoutes_ListBox.KeyDown
        showSelectedRoute()
    End Sub

    Private Sub availibleRoutes_ListBox_KeyUp(sender As Object, e As KeyEventArgs) Handles availibleRoutes_ListBox.KeyUp
        showSelectedRoute()
    End Sub

    ''' <summary>
    ''' Enter counts as a save. Setting Handled keeps the key from reaching the text box.
    ''' </summary>
    Private Sub routing_TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles routing_TextBox.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            CoRteChanged = True
            saveRouteToListBox()
        End If
    End Sub

    Private Sub jumpRoute_ComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles jumpRoute_ComboBox.SelectedValueChanged
        jumpRoute()
    End Sub

    ''' <summary>
    ''' The key handlers let typed text in the combo jump as the user types, not only when an item
    ''' is picked.
    ''' </summary>
    Private Sub jumpRoute_ComboBox_KeyDown(sender As Object, e As KeyEventArgs) Handles jumpRoute_ComboBox.KeyDown
        jumpRoute()
    End Sub

    Private Sub jumpRoute_ComboBox_KeyUp(sender As Object, e As KeyEventArgs) Handles jumpRoute_ComboBox.KeyUp
        jumpRoute()
    End Sub

    ''' <summary>
    ''' Process.Start with an address hands it to the shell, which opens it in the default browser.
    ''' </summary>
    Private Sub link1_Button_Click(sender As Object, e As EventArgs) Handles link1_Button.Click
        Process.Start("http://www.vatroute.net")
    End Sub

    Private Sub link2_Button_Click(sender As Object, e As EventArgs) Handles link2_Button.Click
        Process.Start("http://rfinder.asalink.net/free/")
    End Sub

    Private Sub link3_Button_Click(sender As Object, e As EventArgs) Handles link3_Button.Click
        Process.Start("http://www.edi-gla.co.uk/fpl/login.php")
    End Sub

    ''' <summary>
    ''' Both FullRoute menu items go through writeFMGSini, which backs up FMGS.INI, rewrites it and
    ''' reloads it.
    ''' </summary>
    Private Sub SetFullroute0ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetFullroute0ToolStripMenuItem.Click
        writeFMGSini("FullRoute=0")
    End Sub

    Private Sub SetFullRoute1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetFullRoute1ToolStripMenuItem.Click
        writeFMGSini("FullRoute=1")
    End Sub
End Class
