<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test opens the real Main_Window on files it writes first, drives it through its own
''' controls and menus, and checks the list, the fields, the messages and the files written.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Expected file text is built with Environment.NewLine, so whole-file comparisons against what
    ''' the program writes match exactly.
    ''' </summary>
    Shared ReadOnly NL As String = Environment.NewLine
    ''' <summary>
    ''' A minimal FMGS.INI with FullRoute on. The start test expects this to tick
    ''' fullRoute_CheckBox, disable newQuickRoute_Button and show RwyDep_TextBox. Ini0 below expects
    ''' the opposite of each.
    ''' </summary>
    Shared ReadOnly Ini1 As String = "[FMGS]" & NL & "FullRoute=1" & NL
    Shared ReadOnly Ini0 As String = "[FMGS]" & NL & "FullRoute=0" & NL
    ''' <summary>
    ''' One route as the list box shows it: key=value pairs separated by spaces. It holds RwyDep and
    ''' SID, which a FullRoute=0 save drops.
    ''' </summary>
    Const Route1 As String = "CoRteName=EDDFLOWW01 ArptDep=EDDF ArptArr=LOWW RwyDep=EDDF07C SID=SULU8D Airway1=UZ650 Airway1FROM=SULUS Airway1TO=VEMUT Airway2=UZ37 Airway2FROM=VEMUT Airway2TO=BUDEX"
    ''' <summary>
    ''' Has no RwyDep, so showing it must clear a runway left over from Route1.
    ''' </summary>
    Const Route2 As String = "CoRteName=LOWWEDDF01 ArptDep=LOWW ArptArr=EDDF Airway1=UL856 Airway1FROM=SNU Airway1TO=DKB"
    Shared ReadOnly Sample As String = CorteText(Route1, Route2)

    ''' <summary>Routes as saveFile writes them: a [CoRteN] header, one key=value a line.</summary>
    Shared Function CorteText(ParamArray routes() As String) As String
        ' Routes are numbered from 1 because VB evaluates + before &, so i + 1 is added before
        ' joining. Each route ends with NL and Join adds another, leaving one blank line between
        ' routes. For example, CorteText(Route2) gives "[CoRte1]", then one line per key such as
        ' "ArptDep=LOWW", then a final newline.
        Return String.Join(NL, routes.Select(Function(r, i) "[CoRte" & i + 1 & "]" & NL & r.Replace(" ", NL) & NL))
    End Function

    ''' <summary>
    ''' Each list item is one whole route line, in the order the routes were read or added.
    ''' </summary>
    Shared Function Routes(w As Main_Window) As String()
        Return w.availibleRoutes_ListBox.Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>
    ''' The jump combo holds route names only. NewRoute_EnterInRoutingCreatesKeyValueLine expects
    ''' them sorted alphabetically, unlike the list.
    ''' </summary>
    Shared Function JumpNames(w As Main_Window) As String()
        Return w.jumpRoute_ComboBox.Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>Writes another corte.txt beside the program's folder, for the Open File dialog.</summary>
    Shared Function OtherCorte(text As String) As String
        ' The file goes under Aerosoft\other, outside the folder that Driver deletes and
        ' recreates, so a Driver built afterwards leaves it in place.
        Dim other As String = Path.Combine(Path.GetDirectoryName(Driver.Folder), "other", "corte.txt")
        ' File.WriteAllText does not create missing folders, so the folder is made first.
        Directory.CreateDirectory(Path.GetDirectoryName(other))
        File.WriteAllText(other, text)
        Return other
    End Function

    ''' <summary>New Route, with valid fields but for the ones the caller then changes.</summary>
    Shared Sub FillNewRoute(d As Driver)
        d.Click(d.Window.newRoute_Button)
        d.Window.CoRteName_TextBox.Text = "EDDMEGLL01"
        d.Window.ArptDep_TextBox.Text = "EDDM"
        d.Window.ArptArr_TextBox.Text = "EGLL"
        d.Window.RwyDep_TextBox.Text = "EDDM26L"
        ' Three words are the shortest routing that passes: waypoint, airway, waypoint.
        d.Window.routing_TextBox.Text = "ANEXO UL1 CLS"
    End Sub

    ''' <summary>Saves the route and returns the one message that the save showed.</summary>
    Shared Function SaveMessage(d As Driver) As String
        ' Clearing first makes Assert.Single judge only this save. No replies are queued, so any
        ' prompt is answered OK.
        d.Messages.Clear()
        d.Click(d.Window.saveRoute_Button)
        Return Assert.Single(d.Messages)
    End Function

    <Fact>
    Sub Start_ListsRoutesAndFollowsFullRoute()
        Using d As New Driver(Ini1, Sample)
            Dim w = d.Window
            ' Items read from corte.txt carry a trailing space. Items created or rewritten in the
            ' window do not, as later tests show.
            Assert.Equal({Route1 & " ", Route2 & " "}, Routes(w))
            Assert.Equal({"EDDFLOWW01", "LOWWEDDF01"}, JumpNames(w))
            ' On start the first route is selected and its fields are filled.
            Assert.Equal("EDDFLOWW01", w.CoRteName_TextBox.Text)
            Assert.Equal("EDDF07C", w.RwyDep_TextBox.Text)
            Assert.True(w.fullRoute_CheckBox.Checked)
            Assert.False(w.newQuickRoute_Button.Enabled)
            Assert.True(w.RwyDep_TextBox.Visible)
            Assert.Empty(d.Messages)
        End Using
        Using d As New Driver(Ini0, Sample)
            Assert.False(d.Window.fullRoute_CheckBox.Checked)
            Assert.True(d.Window.newQuickRoute_Button.Enabled)
            Assert.False(d.Window.RwyDep_TextBox.Visible)
        End Using
    End Sub

    <Fact>
    Sub ReadFile_NoCorteAsksForOne_LinesBeforeHeaderAndBlankLines()
        ' The text has a line before the first [CoRte] header, and each single blank line between
        ' routes is widened to three.
        Dim other As String = OtherCorte("ArptDep=EDDF" & NL & Sample.Replace(NL & NL, NL & NL & NL & NL))
        ' There is no corte.txt, so the window asks for one. The message gets OK and the Open File
        ' dialog gets the other file.
        Using d As New Driver(Ini1, Nothing, other)
            ' Only the text after "|" is checked, because the message ends with the folder path.
            Assert.Contains("|CoRte.txt not found in ", Assert.Single(d.Messages))
            ' The stray line is expected to join the first route's item, and the extra blank lines
            ' to add nothing.
            Assert.Equal({"ArptDep=EDDF " & Route1 & " ", Route2 & " "}, Routes(d.Window))
            Assert.Equal(other, d.Window.filename_Label.Text)
        End Using
        ' With no open path the dialog is cancelled, leaving one empty item in the list.
        Using d As New Driver(Ini0, Nothing)
            Dim w = d.Window
            Assert.Equal({""}, Routes(w))
            d.Press(w.jumpRoute_ComboBox, Keys.Down)
            w.CoRteName_TextBox.Text = "LOWWEDDF01"
            w.ArptDep_TextBox.Text = "LOWW"
            w.ArptArr_TextBox.Text = "EDDF"
            w.routing_TextBox.Text = "SNU UL856 DKB"
            ' The one Yes confirms the save. The expected file shows the typed fields written as
            ' the only route, though saveRoute_Button was never clicked.
            d.Click(w.saveCoRte_Button, DialogResult.Yes)
            Assert.Equal(CorteText(Route2), Driver.ReadFile("corte.txt"))
        End Using
    End Sub

    <Fact>
    Sub ShowRoute_ClickAndArrowKeyFillFieldsFromAirwayKeys()
        Using d As New Driver(Ini1, Sample)
            Dim w = d.Window
            ' Integer division puts y at one and a half item heights, the middle of the second
            ' row. With ItemHeight 13, y is 19, inside rows 13 to 25, so index 1 is clicked.
            d.ClickAt(w.availibleRoutes_ListBox, 20, w.availibleRoutes_ListBox.ItemHeight * 3 \ 2)
            Assert.Equal("LOWWEDDF01", w.CoRteName_TextBox.Text)
            d.Press(w.availibleRoutes_ListBox, Keys.Up)
            ' Routing is rebuilt from the Airway keys: the first FROM, then each airway and its
            ' TO. VEMUT is shared by UZ650 and UZ37, so it appears once.
            Assert.Equal("SULUS UZ650 VEMUT UZ37 BUDEX", w.routing_TextBox.Text)
            d.Press(w.availibleRoutes_ListBox, Keys.Down)
            Assert.Equal(1, w.availibleRoutes_ListBox.SelectedIndex)
            Assert.Equal("LOWWEDDF01", w.CoRteName_TextBox.Text)
            Assert.Equal("EDDF", w.ArptArr_TextBox.Text)
            Assert.Equal("", w.RwyDep_TextBox.Text)
            Assert.Equal("SNU UL856 DKB", w.routing_TextBox.Text)
        End Using
    End Sub

    <Fact>
    Sub JumpToRoute_SelectsItAndFillsFields()
        Using d As New Driver(Ini1, Sample)
            Dim w = d.Window
            ' Wrapping the assignment in Run lets the combo's selection events and any dialog they
            ' open be processed.
            d.Run(Sub() w.jumpRoute_ComboBox.SelectedItem = "LOWWEDDF01")
            Assert.Equal(1, w.availibleRoutes_ListBox.SelectedIndex)
            Assert.Equal("LOWWEDDF01", w.CoRteName_TextBox.Text)
            Assert.Equal("SNU UL856 DKB", w.routing_TextBox.Text)
        End Using
    End Sub

    <Fact>
    Sub NewRoute_EnterInRoutingCreatesKeyValueLine()
        Using d As New Driver(Ini1, Sample)
            Dim w = d.Window
            FillNewRoute(d)
            w.ArptDep_TextBox.Text = "eddm"
            w.routing_TextBox.Text = "ANEXO DCT BETOS UL1 CLS"
            ' Enter in the routing box raises the create prompt, answered Yes.
            d.Press(w.routing_TextBox, Keys.Enter, DialogResult.Yes)
            Assert.Equal("Create new route...|Create new route?", Assert.Single(d.Messages))
            ' The expected line is upper-cased (eddm becomes EDDM). DCT becomes an Airway entry
            ' named DIRECT: ANEXO DCT BETOS gives Airway1=DIRECT from ANEXO to BETOS, and UL1
            ' becomes Airway2 from BETOS to CLS.
            Dim created As String = "CoRteName=EDDMEGLL01 ArptDep=EDDM ArptArr=EGLL RwyDep=EDDM26L Airway1=DIRECT Airway1FROM=ANEXO Airway1TO=BETOS Airway2=UL1 Airway2FROM=BETOS Airway2TO=CLS"
            ' The new route is appended last and has no trailing space.
            Assert.Equal({Route1 & " ", Route2 & " ", created}, Routes(w))
            ' The combo sorts EDDMEGLL01 between the two loaded names, while the list keeps it
            ' third.
            Assert.Equal({"EDDFLOWW01", "EDDMEGLL01", "LOWWEDDF01"}, JumpNames(w))
            Assert.Equal(2, w.availibleRoutes_ListBox.SelectedIndex)
            Assert.Equal("ANEXO DIRECT BETOS UL1 CLS", w.routing_TextBox.Text)
        End Using
    End Sub

    <Fact>
    Sub Validation_ListsEachProblemAndSavesNothing()
        Using d As New Driver(Ini1, Sample)
            Dim w = d.Window
            FillNewRoute(d)
            ' Each field is broken differently, so one error box must list every problem, starting
            ' with the name.
            w.CoRteName_TextBox.Text = ""
            w.ArptDep_TextBox.Text = "EDD"
            w.ArptArr_TextBox.Text = ""
            w.RwyDep_TextBox.Text = ""
            w.routing_TextBox.Text = "ANEXO UL1"
            Dim shown As String = SaveMessage(d)
            Assert.StartsWith("Errors found!|- CoRteName is empty!", shown)
            Assert.Contains("- ICAO Departure must have 4 Characters", shown)
            Assert.Contains("- ICAO Arrival is empty!", shown)
            Assert.Contains("- Route must contain at least WAYPOINT-AIRWAY-WAYPOINT", shown)
            Assert.Contains("- Runway Departure is empty!", shown)
            ' Fields with errors are expected to turn yellow.
            Assert.Equal(Drawing.Color.Yellow, w.ArptDep_TextBox.BackColor)
            Assert.Equal(Drawing.Color.Yellow, w.routing_TextBox.BackColor)
            Assert.Equal({Route1 & " ", Route2 & " "}, Routes(w))
        End Using
    End Sub

    <Fact>
    Sub Validation_RouteNameRules()
        Using d As New Driver(Ini0, Sample)
            FillNewRoute(d)
            ' Each pair is a name and the error it must lead with. The lower-case duplicate checks
            ' that names are compared without regard to case. A valid name has 10 characters, no
            ' spaces and ends in two digits.
            For Each nameAndError In {({"", "- CoRteName is empty!"}),
                                      ({"EDDFLOWW01", "- Company Route Name already in use!"}),
                                      ({"eddfloww01", "- Company Route Name already in use!"}),
                                      ({"EDDF", "- Company Route Name must have 10 Characters."}),
                                      ({"EDDF LOW01", "- Company Route Name can not contain 'spaces'"}),
                                      ({"EDDFLOWWAB", "- Company Route Name must have 2 numbers at the end."})}
                d.Window.CoRteName_TextBox.Text = nameAndError(0)
                ' Only the name is wrong, so its error is the first line after the caption.
                Assert.StartsWith("Errors found!|" & nameAndError(1), SaveMessage(d))
            Next
            ' None of the six failed saves may add a route.
            Assert.Equal(2, Routes(d.Window).Length)
        End Using
    End Sub

    <Fact>
    Sub Validation_AirportAndRoutingRules()
        Using d As New Driver(Ini0, Sample)
            Dim w = d.Window
            FillNewRoute(d)
            ' "ED D" has 4 characters but still fails on the space. "EGLLX" has 5, and the routing
            ' ends on an airway.
            w.ArptDep_TextBox.Text = "ED D"
            w.ArptArr_TextBox.Text = "EGLLX"
            w.routing_TextBox.Text = "ANEXO UL1 CLS UL2"
            Dim shown As String = SaveMessage(d)
            Assert.Contains("- ICAO Departure can not contain 'spaces'", shown)
            Assert.Contains("- ICAO Arrival must have 4 Characters", shown)
            Assert.Contains("- Route must end with a waypoint", shown)
            ' A routing made only of the words SID and STAR is expected to count as empty.
            w.routing_TextBox.Text = "SID STAR"
            Assert.Contains("- Route is empty!", SaveMessage(d))
        End Using
    End Sub

    <Fact>
    Sub Validation_FullRouteFieldsOnlyWhenFullRouteIsOn()
        Using d As New Driver(Ini1, Sample)
            Dim w = d.Window
            FillNewRoute(d)
            ' Each full-route field gets one space. Each field must raise its own "can not contain
            ' 'spaces'" line, since FullRoute is on.
            w.RwyDep_TextBox.Text = "EDDM 26L"
            w.RwyArr_TextBox.Text = "EGLL 27R"
            w.RwyArrFINAL_TextBox.Text = "ILS 27R"
            w.SID_TextBox.Text = "ANE 1A"
            w.STAR_TextBox.Text = "BNN 1B"
            w.APPRTrans_TextBox.Text = "B NN"
            Dim shown As String = SaveMessage(d)
            For Each field In {"Runway Departure", "Runway Arrival", "Arrival Final Runway", "SID", "STAR", "Transition"}
                Assert.Contains("- " & field & " can not contain 'spaces'", shown)
            Next
        End Using
    End Sub

    <Fact>
    Sub EditRoute_ReplacesTheSelectedLine()
        Using d As New Driver(Ini1, Sample)
            Dim w = d.Window
            ' Changing a loaded route and saving answers the "Save changes" prompt rather than the
            ' create prompt.
            w.ArptArr_TextBox.Text = "LOWL"
            d.Click(w.saveRoute_Button, DialogResult.Yes)
            Assert.Equal("Save changes...|Save changes in current route?", Assert.Single(d.Messages))
            ' The rewritten line loses its trailing space, while the untouched Route2 keeps its
            ' own.
            Assert.Equal({Route1.Replace("ArptArr=LOWW", "ArptArr=LOWL"), Route2 & " "}, Routes(w))
        End Using
    End Sub

    <Fact>
    Sub EditRoute_RoutingRewriteAndNoFullRouteKeysWhenOff()
        Using d As New Driver(Ini0, Sample)
            Dim w = d.Window
            ' With FullRoute off, Route1's RwyDep and SID are dropped from the rewritten line.
            Const Head As String = "CoRteName=EDDFLOWW01 ArptDep=EDDF ArptArr=LOWW "
            ' Dashes and lower case are accepted. The box keeps the dashes but is upper-cased,
            ' with DCT spelled DIRECT.
            w.routing_TextBox.Text = "sulus-dct-vemut-uz37-budex"
            d.Click(w.saveRoute_Button, DialogResult.Yes)
            Assert.Equal("SULUS-DIRECT-VEMUT-UZ37-BUDEX", w.routing_TextBox.Text)
            Assert.Equal(Head & "Airway1=DIRECT Airway1FROM=SULUS Airway1TO=VEMUT Airway2=UZ37 Airway2FROM=VEMUT Airway2TO=BUDEX", Routes(w)(0))
            ' The leading SID and the trailing DCT are expected to drop out, leaving one airway.
            w.routing_TextBox.Text = "SID SULUS UZ650 VEMUT DCT"
            d.Click(w.saveRoute_Button, DialogResult.Yes)
            Assert.Equal(Head & "Airway1=UZ650 Airway1FROM=SULUS Airway1TO=VEMUT", Routes(w)(0))
            w.routing_TextBox.Text = "SULUS-UZ37-BUDEX-DCT"
            d.Click(w.saveRoute_Button, DialogResult.Yes)
            Assert.Equal(Head & "Airway1=UZ37 Airway1FROM=SULUS Airway1TO=BUDEX", Routes(w)(0))
        End Using
    End Sub

    <Fact>
    Sub SaveRoute_DecliningBothPromptsLeavesTheList()
        Using d As New Driver(Ini1, Sample)
            FillNewRoute(d)
            ' The first No declines creating a new route, which leads to the "Save changes"
            ' prompt. The second No declines that too, in the order checked next.
            d.Click(d.Window.saveRoute_Button, DialogResult.No, DialogResult.No)
            Assert.Equal({"Create new route...|Create new route?", "Save changes...|Save changes in current route?"}, d.Messages)
            Assert.Equal({Route1 & " ", Route2 & " "}, Routes(d.Window))
        End Using
    End Sub

    <Fact>
    Sub NewQuickRoute_DerivesNameAirportsAndRouting()
        Using d As New Driver(Ini0, Sample)
            Dim w = d.Window
            ' Quick-route mode makes the name read-only, because the name is derived on save.
            d.Click(w.newQuickRoute_Button)
            Assert.True(w.CoRteName_TextBox.ReadOnly)
            ' The first and last tokens are taken as airports. EDDM and LOWW give the name
            ' EDDMLOWW01, and the rest becomes Airway1 UZ650 from SULUS to VEMUT, appended at
            ' index 2.
            w.routing_TextBox.Text = "EDDM-SULUS-UZ650-VEMUT-LOWW"
            d.Click(w.saveRoute_Button, DialogResult.Yes)
            Assert.Equal("CoRteName=EDDMLOWW01 ArptDep=EDDM ArptArr=LOWW Airway1=UZ650 Airway1FROM=SULUS Airway1TO=VEMUT", Routes(w)(2))
            Assert.Equal("EDDMLOWW01", w.CoRteName_TextBox.Text)
            Assert.Equal("SULUS UZ650 VEMUT", w.routing_TextBox.Text)
            Assert.False(w.CoRteName_TextBox.ReadOnly)
            d.Click(w.newQuickRoute_Button)
            ' Two airports with no airway yield no derived name, so the save fails on the empty
            ' name and adds nothing.
            w.routing_TextBox.Text = "eddf-loww"
            Assert.StartsWith("Errors found!|- CoRteName is empty!", SaveMessage(d))
            Assert.Equal(3, Routes(w).Length)
        End Using
    End Sub

    <Fact>
    Sub DeleteRoute_KeepsAtLeastOne()
        Using d As New Driver(Ini1, Sample)
            Dim w = d.Window
            w.availibleRoutes_ListBox.SelectedIndex = 1
            d.Click(w.deleteRoute_Button, DialogResult.Yes)
            Assert.Equal({Route1 & " "}, Routes(w))
            Assert.Equal({"EDDFLOWW01"}, JumpNames(w))
            ' With one route left, deleting is refused. No reply is queued, so the refusal box
            ' gets OK.
            d.Click(w.deleteRoute_Button)
            Assert.EndsWith("|Minimum must be one Route!", d.Messages.Last())
            Assert.Single(Routes(w))
        End Using
    End Sub

    <Fact>
    Sub SaveToCorte_WritesNumberedRoutesAfterABackup()
        ' The routes are written in reverse order to check that saving keeps list order and
        ' numbers them afresh.
        Using d As New Driver(Ini1, CorteText(Route2, Route1))
            Dim w = d.Window
            Dim backups As String = Path.Combine(Driver.Folder, "CoRte_Backup")
            d.Click(w.saveCoRte_Button, DialogResult.Yes)
            Assert.Equal(CorteText(Route2, Route1), Driver.ReadFile("corte.txt"))
            ' Exactly one backup named *_corte.txt is made in CoRte_Backup, holding the file's
            ' earlier text.
            Assert.Equal(CorteText(Route2, Route1), File.ReadAllText(Assert.Single(Directory.GetFiles(backups, "*_corte.txt"))))
            w.ArptArr_TextBox.Text = "LOWL"
            ' The menu item saves as the button does. The expected file carries the edited
            ' arrival, LOWL, in Route1's line.
            d.Click(w.SaveFileToolStripMenuItem, DialogResult.Yes)
            Assert.Equal(CorteText(Route2, Route1.Replace("ArptArr=LOWW", "ArptArr=LOWL")), Driver.ReadFile("corte.txt"))
        End Using
    End Sub

    <Fact>
    Sub OpenFile_LoadsTheChosenFile()
        Using d As New Driver(Ini1, Sample)
            Dim other As String = OtherCorte(CorteText(Route2))
            ' OpenPath is set only now, so the window's start-up needs no dialog answer and this
            ' click's dialog gets the other file.
            d.OpenPath = other
            d.Click(d.Window.OpenFileToolStripMenuItem)
            Assert.Equal({Route2 & " "}, Routes(d.Window))
            Assert.Equal(other, d.Window.filename_Label.Text)
            Assert.Equal("LOWWEDDF01", d.Window.CoRteName_TextBox.Text)
        End Using
    End Sub

    <Fact>
    Sub ResetFile_LeavesTheDefaultRouteUnsaved()
        Using d As New Driver(Ini1, Sample)
            d.Click(d.Window.ResetFileToolStripMenuItem, DialogResult.Yes)
            Assert.Equal({"CoRteName=EDDFLOWW01 ArptDep=EDDF ArptArr=LOWW RwyDep=EDDF07C RwyArr=LOWW16 RwyArrFINAL=ILS16 SID=SULU8D STAR=VENE2W APPR_Trans=NER5L Airway1=UZ650 Airway1FROM=SULUS Airway1TO=VEMUT Airway2=UZ37 Airway2FROM=VEMUT Airway2TO=BUDEX Airway3=UZ205 Airway3FROM=BUDEX Airway3TO=VENEN"}, Routes(d.Window))
            Assert.Equal({"EDDFLOWW01"}, JumpNames(d.Window))
            ' Reset replaces only the list with one default route; corte.txt keeps the sample
            ' until saved.
            Assert.Equal(Sample, Driver.ReadFile("corte.txt"))
        End Using
    End Sub

    <Fact>
    Sub SetFullRoute_RewritesOnlyThatLine()
        ' The comment line, the blank line and the spaced "FullRoute = 1" must stay untouched. The
        ' Replace below changes only a line that begins exactly with FullRoute=1.
        Dim ini As String = "; FullRoute=1 is the switch" & NL & "[FMGS]" & NL & NL & "FullRoute=1" & NL & "FullRoute = 1" & NL
        Using d As New Driver(ini, Sample)
            Dim w = d.Window
            d.Click(w.SetFullroute0ToolStripMenuItem)
            Assert.EndsWith("|FMGS.ini changed to FullRoute=0", Assert.Single(d.Messages))
            Assert.Equal(ini.Replace(NL & "FullRoute=1", NL & "FullRoute=0"), Driver.ReadFile("FMGS.INI"))
            ' The original INI is backed up once, into CoRte_Backup.
            Assert.Equal(ini, File.ReadAllText(Assert.Single(Directory.GetFiles(Path.Combine(Driver.Folder, "CoRte_Backup")))))
            Assert.False(w.fullRoute_CheckBox.Checked)
            Assert.True(w.newQuickRoute_Button.Enabled)
            Assert.False(w.RwyDep_TextBox.Visible)
            d.Click(w.SetFullRoute1ToolStripMenuItem)
            ' Switching back restores the exact original text, so the two switches leave the file
            ' unchanged.
            Assert.Equal(ini, Driver.ReadFile("FMGS.INI"))
            Assert.True(w.fullRoute_CheckBox.Checked)
            Assert.False(w.newQuickRoute_Button.Enabled)
            Assert.True(w.RwyDep_TextBox.Visible)
        End Using
    End Sub

    <Fact>
    Sub Closing_WithUnsavedChangesSavesOnYes()
        Using d As New Driver(Ini1, Sample)
            d.Window.availibleRoutes_ListBox.SelectedIndex = 1
            ' Deleting a route leaves unsaved changes, so closing must ask to save.
            d.Click(d.Window.deleteRoute_Button, DialogResult.Yes)
            ' Yes on the close prompt writes corte.txt with only the remaining route.
            d.Run(AddressOf d.Window.Close, DialogResult.Yes)
            Assert.Equal("Save Changes?|Do you want to save your changes to corte.txt?", d.Messages.Last())
            Assert.Equal(CorteText(Route1), Driver.ReadFile("corte.txt"))
        End Using
    End Sub

    <Fact>
    Sub About_ShowsTheVersion()
        Using d As New Driver(Ini1, Sample)
            d.Click(d.Window.AboutToolStripMenuItem)
            Assert.Contains("|Version: 1.01", Assert.Single(d.Messages))
        End Using
    End Sub
End Class
