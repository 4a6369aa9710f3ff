Imports OverPressure

''' <summary>
''' One test a job, each through the main window as the program builds it.
''' </summary>
Public Class JobTests

    <Fact>
    Sub StartLoadsTablesAndShowsReady()
        ' Hidden reads the form's private table lists by name. The three lists together should
        ' hold 54 curves, each with more than one point; RuleTests shows that a one-point table
        ' interpolates to 0. A "ft" standoff unit shows the window opens in US customary units.
        Using form = OpenForm()
            Dim tables = {"BlastProperties", "PrVsAOI", "IrVsAOI"}.SelectMany(Function(n) CType(Hidden(form, n), List(Of BlastProperties))).ToList()
            Assert.Equal(54, tables.Count)
            Assert.All(tables, Sub(t) Assert.True(t.Points.Count > 1, t.Name))
            Assert.Equal("Ready for analysis.", form.tssStatus.Text)
            Assert.Equal(3, form.ListView1.Items.Count)
            Assert.Equal("100", form.ListView1.Items(0).SubItems(2).Text)
            Assert.Equal("ft", form.lblStandoffUnit.Text)
        End Using
    End Sub

    <Fact>
    Sub ComputeFillsGridAndDrawsBothPhases()
        Using form = OpenForm()
            Compute(form, "1000", "50", "0")
            Assert.Equal("Analysis OK", form.tssStatus.Text)
            Dim bp = CType(form.prpgBlastParameters.SelectedObject, clsBlastParameters)
            Assert.Equal(5.0, bp.Z, 6)
            Assert.InRange(bp.Pso, 28.8, 29.0)
            Assert.InRange(bp.Pr, 95.0, 97.0)
            Dim curves = form.gphPressureTimeHistory.GraphPane.CurveList
            Assert.Equal({"Incident pressure", "Reflected pressure"}, curves.Select(Function(c) c.Label.Text))
            For Each curve In curves
                ' 16 points of the positive phase, then 15 of the suction pulse below zero
                Assert.Equal(31, curve.Points.Count)
                ' Index 0 lies in the positive phase. Index 20 lies among the 15 suction points,
                ' which hold indexes 16 to 30.
                Assert.True(curve.Points(0).Y > 0)
                Assert.True(curve.Points(20).Y < 0)
            Next
        End Using
    End Sub

    <Fact>
    Sub BadInputAndOutOfBoundsZAreReported()
        Using form = OpenForm()
            ' An empty standoff is rejected before any result object is built, so the property
            ' grid stays empty.
            Compute(form, "1000", "", "0")
            Assert.Equal("Errors detected in input.", form.tssStatus.Text)
            Assert.Null(form.prpgBlastParameters.SelectedObject)
            ' A zero mass and a 95 degree angle are rejected as input errors in the same way as
            ' the empty standoff.
            Compute(form, "0", "50", "0")
            Assert.Equal("Errors detected in input.", form.tssStatus.Text)
            Compute(form, "1000", "50", "95")
            Assert.Equal("Errors detected in input.", form.tssStatus.Text)

            ' Z = 20 lies past the negative incident bound (15) but inside the reflected one (29)
            Compute(form, "1", "20", "0")
            ' At this Z the run still finishes. The values past the incident bound show "N/A", and
            ' the incident curve keeps only its 16 positive-phase points, while the reflected
            ' curve keeps all 31.
            Assert.Equal("Analysis complete with errors.", form.tssStatus.Text)
            Dim bp = CType(form.prpgBlastParameters.SelectedObject, clsBlastParameters)
            Assert.Equal("N/A", bp.PsNeg_Wrapper)
            Assert.Equal("N/A", bp.IsNeg_Wrapper)
            Assert.NotEqual("N/A", bp.PrNeg_Wrapper)
            Assert.Equal(16, form.gphPressureTimeHistory.GraphPane.CurveList(0).Points.Count)
            Assert.Equal(31, form.gphPressureTimeHistory.GraphPane.CurveList(1).Points.Count)

            ' W = 1 and R = 200 give Z = 200, outside every table. The run is refused, no result
            ' is kept, and the window stays open.
            Compute(form, "1", "200", "0")
            Assert.Equal("Unable to run analysis.", form.tssStatus.Text)
            Assert.Null(form.prpgBlastParameters.SelectedObject)
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Sub BackCalculationRejectsBadInputAndUnsolvablePressure()
        Using form = OpenForm()
            ' Empty pressure together with a 91 degree angle is an input error. The mass box is
            ' left empty, so nothing was back-calculated.
            BackCalculate(form, "", "100", "91")
            Assert.Equal("Errors detected in input.", form.tssStatus.Text)
            Assert.Equal("", form.txtTNTMass.Text)

            ' MessageFrom is needed because an unsolvable pressure raises a modal box that would
            ' otherwise block the test. At 90 degrees the incident pressure cannot be solved, and
            ' at 30 degrees the reflected pressure cannot be solved.
            Dim message = MessageFrom(Sub() BackCalculate(form, "100000", "100", "90"))
            Assert.Equal("Cannot solve for pressure!", message)
            Assert.Equal("Errors detected in input.", form.tssStatus.Text)
            message = MessageFrom(Sub() BackCalculate(form, "100000", "100", "30"))
            Assert.Equal("Cannot solve for reflected pressure!", message)
        End Using
    End Sub

    <Theory>
    <InlineData("90")>
    <InlineData("45")>
    Sub BackCalculationFindsTheForwardThreat(theta As String)
        Using form = OpenForm()
            Compute(form, "1000", "50", theta)
            Dim bp = CType(form.prpgBlastParameters.SelectedObject, clsBlastParameters)
            ' This test feeds incident values at 90 degrees and reflected values at any other
            ' angle, matching the two messages checked above.
            Dim p = If(theta = "90", bp.Pso, bp.Pr)
            Dim i = If(theta = "90", bp.Iso, bp.Ir)
            ' The "R" format writes each double so that it parses back to the same value. The
            ' back-calculation therefore starts from exactly the forward results and should land
            ' near 1000 and 50.
            BackCalculate(form, p.ToString("R"), i.ToString("R"), theta)
            Assert.Equal("Analysis OK", form.tssStatus.Text)
            Assert.InRange(CDbl(form.txtTNTMass.Text), 990, 1010)
            Assert.InRange(CDbl(form.txtStandoff.Text), 49.8, 50.2)
            Assert.Equal(CDbl(theta), CDbl(form.txtTheta.Text))
            Assert.NotNull(form.prpgBlastParameters.SelectedObject)

            ' Z = 20 lies past the negative incident bound: the forward run's status stands
            Compute(form, "1", "20", theta)
            bp = CType(form.prpgBlastParameters.SelectedObject, clsBlastParameters)
            ' The same round trip is repeated with the results of the W = 1, R = 20 run.
            BackCalculate(form, If(theta = "90", bp.Pso, bp.Pr).ToString("R"), If(theta = "90", bp.Iso, bp.Ir).ToString("R"), theta)
            Assert.Equal("Analysis complete with errors.", form.tssStatus.Text)
        End Using
    End Sub

    <Fact>
    Sub SwitchingUnitsConvertsInputsAndResults()
        Using form = OpenForm()
            Compute(form, "1000", "50", "0")
            ' Switching to metric rewrites the typed inputs. 50 ft × 0.3048 = 15.24 shows as
            ' "15.2", and 1000 lb becomes "453.6" kg.
            form.MetricToolStripMenuItem.PerformClick()
            Assert.Equal("15.2", form.txtStandoff.Text)
            Assert.Equal("453.6", form.txtTNTMass.Text)
            Assert.Equal("m", form.lblStandoffUnit.Text)
            Assert.Equal("Metric", form.tsdUnits.Text)
            Assert.Equal("Pressure (kPa)", form.gphPressureTimeHistory.GraphPane.YAxis.Title.Text)
            Assert.Equal("39.7", form.ListView1.Items(0).SubItems(2).Text)
            Dim bp = CType(form.prpgBlastParameters.SelectedObject, clsBlastParameters)
            ' The stored Pso stays in psi. Only the wrapper text and the plotted points are
            ' divided by KPAtoPSI, and the wrapper is formatted with two decimals.
            Assert.Equal((bp.Pso / KPAtoPSI).ToString("n2"), bp.Pso_Wrapper)
            Assert.Equal(bp.Pso / KPAtoPSI, form.gphPressureTimeHistory.GraphPane.CurveList(0).Points(0).Y, 6)

            form.USCustomaryToolStripMenuItem.PerformClick()
            ' The box now holds the rounded metric text, so 15.2 / 0.3048 = 49.87 shows as "49.9"
            ' instead of the original 50.
            Assert.Equal("49.9", form.txtStandoff.Text)
            Assert.Equal("psi", form.lblPressureUnit.Text)

            ' text that is not a number stays as typed
            form.txtTNTMass.Text = "abc"
            form.MetricToolStripMenuItem.PerformClick()
            ' The unit labels still switch, even though the unparseable mass text is left alone.
            Assert.Equal("abc", form.txtTNTMass.Text)
            Assert.Equal("kg", form.lblTNTMassUnit.Text)
        End Using
    End Sub

    <Fact>
    Sub ReviewInputDataPlotsAndListsTheChosenCurve()
        Using form = OpenForm()
            ' Tab 1 previews the loaded tables. List 0 holds single curves, and entry 1 is
            ' incident pressure, plotted on a log X axis with its 48 rows starting at 0.45.
            form.tabMain.SelectedIndex = 1
            form.cboList.SelectedIndex = 0
            Assert.Equal(11, form.cboPropertyData.Items.Count)
            form.cboPropertyData.SelectedIndex = 1
            Assert.Equal("Incident Pressure", form.gphPreviewData.GraphPane.CurveList.Single().Label.Text)
            Assert.Equal(ZedGraph.AxisType.Log, form.gphPreviewData.GraphPane.XAxis.Type)
            Assert.Equal(48, form.lstvPreviewData.Items.Count)
            Assert.Equal("0.45", form.lstvPreviewData.Items(0).Text)

            ' List 1 plots a whole family of 21 curves at once. Entry 3 of that list is tabulated
            ' against angle of incidence in 19 rows.
            form.cboList.SelectedIndex = 1
            Assert.Equal(21, form.gphPreviewData.GraphPane.CurveList.Count)
            form.cboPropertyData.SelectedIndex = 3
            Assert.Equal("Angle of Incidence (deg)", form.lstvPreviewData.Columns(0).Text)
            Assert.Equal(19, form.lstvPreviewData.Items.Count)
        End Using
    End Sub

    <Fact>
    Sub GraphMenuCopiesDataAndClearsResults()
        Using form = OpenForm()
            Compute(form, "1000", "50", "0")
            Dim graph = form.gphPressureTimeHistory
            Dim menu = graph.ContextMenuStrip
            ' The graph's private Opening handler is called directly, so the menu items are built
            ' without showing the menu.
            Hidden(graph, "contextMenuStrip1_Opening", menu, New ComponentModel.CancelEventArgs)
            Assert.Equal("Copy image", menu.Items("copy").Text)

            Dim copyData = CType(menu.Items("copy_CSV_data"), ToolStripMenuItem)
            Assert.Equal({"Incident pressure", "Reflected pressure"}, copyData.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            copyData.DropDownItems(1).PerformClick()
            ' Both line-ending styles are split on. The 33 lines are the curve title, the column
            ' header and the 31 points.
            Dim lines = Clipboard.GetText().Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal("Reflected pressure", lines(0))
            Assert.Equal("Time (ms)" & vbTab & "Pressure (psi)", lines(1))
            Assert.Equal(33, lines.Length)
            Dim first = graph.GraphPane.CurveList(1).Points(0)
            ' Each data row is X, a tab, then Y, in default number formatting.
            Assert.Equal(first.X & vbTab & first.Y, lines(2))

            ' "Clear Results" empties the inputs, the result grid and every curve.
            menu.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Clear Results").PerformClick()
            Assert.Equal("", form.txtStandoff.Text)
            Assert.Equal("", form.txtTNTMass.Text)
            Assert.Null(form.prpgBlastParameters.SelectedObject)
            Assert.Empty(graph.GraphPane.CurveList)
        End Using
    End Sub

    <Fact>
    Sub ChangedInputClearsResultsOnLeave()
        Using form = OpenForm()
            Compute(form, "1000", "50", "0")
            ' Setting myStandOff to the current text makes the leave check see no change. OnLeave
            ' is invoked directly, so the textbox does not need real focus.
            form.myStandOff = form.txtStandoff.Text
            Hidden(form.txtStandoff, "OnLeave", EventArgs.Empty)
            Assert.NotNull(form.prpgBlastParameters.SelectedObject)

            form.txtStandoff.Text = "60"
            ' A changed standoff on leave throws away the results and returns the status to ready.
            Hidden(form.txtStandoff, "OnLeave", EventArgs.Empty)
            Assert.Null(form.prpgBlastParameters.SelectedObject)
            Assert.Empty(form.gphPressureTimeHistory.GraphPane.CurveList)
            Assert.Equal("Ready for analysis.", form.tssStatus.Text)
        End Using
    End Sub

    <Fact>
    Sub AboutBoxShowsVersion()
        Using form = OpenForm()
            form.AboutBPCToolStripMenuItem.PerformClick()
            Dim about = Application.OpenForms.OfType(Of frmAbout).Single()
            Assert.True(about.Visible)
            ' The About box shows My.Settings.Version, and its OK button closes it.
            Assert.Equal("Version 1.0.0", about.lblVersion.Text)
            about.btnOK.PerformClick()
            Assert.Empty(Application.OpenForms.OfType(Of frmAbout))
        End Using
    End Sub

    <Fact>
    Sub ViewHelpHandsThePdfToTheDesktopOrSaysItIsMissing()
        ' The working folder is saved because this test changes it and must restore it for the
        ' other tests.
        Dim workingFolder = Environment.CurrentDirectory
        Using form = OpenForm()
            Try
                Dim message As String = "none"
                ' viewHelp captures the text of any message box into message. Nothing stays in
                ' message when no box appears.
                Dim viewHelp = Sub() message = MessageFrom(Sub() form.ViewHelpToolStripMenuItem.PerformClick())
                ' The help file is opened by its relative name, so it is found only when the
                ' current folder holds it.
                Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                Assert.Equal({"OverPressure Help File.pdf"}, HandedToOpener(viewHelp, 1))
                Assert.Null(message)

                Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
                ' With an expected count of 0, HandedToOpener returns at once without waiting. The
                ' missing file then shows up as a message instead of a call to the opener.
                Assert.Empty(HandedToOpener(viewHelp, 0))
                Assert.StartsWith("Cannot open file ""OverPressure Help File.pdf""", message)
            Finally
                Environment.CurrentDirectory = workingFolder
            End Try
        End Using
    End Sub

    <Fact>
    Sub LinksHandTheirAddressesToTheDesktop()
        Using form = OpenForm()
            ' Each of the four link items should hand exactly one address to xdg-open. An expected
            ' count of 4 makes HandedToOpener wait up to 10 seconds for all four.
            Dim handed = HandedToOpener(Sub()
                                            form.HttpwwwgarsaviocaToolStripMenuItem.PerformClick()
                                            form.HttpwwwericwellerexcomToolStripMenuItem.PerformClick()
                                            form.GetUFC0334002ToolStripMenuItem.PerformClick()
                                            form.ContactMeToolStripMenuItem.PerformClick()
                                        End Sub, 4)
            ' each opener runs on its own, so they may finish in any order
            Dim addresses = {"http://www.blast-research.example/", "http://www.author-site.example/",
                             "http://www.wbdg.org/ccb/DOD/UFC/ufc_3_340_02.pdf",
                             "mailto:contact@author-site.example?subject=BPC Software Contact Email&body=I have a question or compliment!"}
            Assert.Equal(addresses.OrderBy(Function(a) a), handed.OrderBy(Function(a) a))
            ' Handing off the links leaves the main window open.
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Sub CheckForUpdatesComparesTheServedVersion()
        ' the update server's stand-in, in a folder of its own with the version file it serves
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        ' The server reads BPCversion.txt from its own folder, so it is copied into a fresh temp
        ' folder beside a version file the test controls.
        IO.Directory.CreateDirectory(folder)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateServer.exe"), IO.Path.Combine(folder, "UpdateServer.exe"))
        Dim versionFile = IO.Path.Combine(folder, "BPCversion.txt")
        ' "1.0.0" matches the version shown by the About box, so the first check should report up
        ' to date.
        IO.File.WriteAllText(versionFile, "1.0.0")
        ' Binding to port 0 lets the system pick a free port. The listener is stopped right away
        ' so the server can take that port.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim server = Process.Start(New ProcessStartInfo("mono", IO.Path.Combine(folder, "UpdateServer.exe") & " " & port) With {
                                   .UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' The server prints one line once it is listening. Reading that line keeps the request
            ' from arriving before it can be served.
            server.StandardOutput.ReadLine()
            ' http_proxy is set before the form is opened, so the update request goes through the
            ' local server.
            Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
            Using form = OpenForm()
                Assert.Contains("(v1.0.0) is up to date.",
                                  MessageFrom(Sub() form.CheckForUpdatesToolStripMenuItem.PerformClick()))
                ' The server rereads the file on every request, so "1.0.1" is served next and
                ' compares as newer.
                IO.File.WriteAllText(versionFile, "1.0.1")
                Assert.StartsWith("A newer version of",
                                  MessageFrom(Sub() form.CheckForUpdatesToolStripMenuItem.PerformClick()))
                ' With the server gone the request fails, and the form reports that it cannot
                ' check.
                server.Kill()
                server.WaitForExit()
                Assert.StartsWith("Cannot check for the latest version",
                                  MessageFrom(Sub() form.CheckForUpdatesToolStripMenuItem.PerformClick()))
            End Using
        Finally
            ' This stops the server if an assertion failed before the kill above.
            If Not server.HasExited Then server.Kill()
        End Try
    End Sub

End Class
