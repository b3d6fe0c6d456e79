''' <summary>The jobs of the main window (frmScreenShotControl) and the forms it opens.</summary>
Public Class MainFormTests

    <Fact>
    Sub J1_StartEndsOtherInstancesCreatesTheYearTableAndShowsTheSavedKindAndPlace()
        Run(Sub()
                Dim s = Settings()
                ' Stored before the start, so the window must come up on this kind and at this
                ' place.
                s.kind = "FUNDUS" : s.location = New Point(40, 30) : s.Save()
                ' Without this year's table, the start has to create it again.
                Exec("DROP TABLE IF EXISTS cap" & Now.Year)
                ' Another seltaNix process: Mono names a process after its binary.
                Dim other = IO.Path.Combine(TempDir(), "seltaNix")
                ' A copy of sleep, run under the program's name, is a running instance that would
                ' live 60 seconds unless the start ends it.
                IO.File.Copy("/bin/sleep", other)
                Dim p = Process.Start(other, "60")
                Dim kinds As String() = Nothing, kind = "", size As Size, place As Point
                ' Program.Main runs the message loop and returns only when the window closes, so a
                ' timer reads the window from inside that loop and then closes it.
                Dim tm As New Timer With {.Interval = 300, .Enabled = True}
                AddHandler tm.Tick, Sub()
                                        tm.Stop()
                                        Dim f = seltaNix.My.MyProject.Forms.frmScreenShotControl
                                        kinds = f.cmbKind.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray
                                        ' Reads column 0 of the combo's selected item.
                                        kind = csCombo.SelectedValue(f.cmbKind, 0)
                                        size = f.Size : place = f.Location
                                        f.Close()
                                    End Sub
                Program.Main()
                ' Three seconds, far short of the 60 it would sleep, so the start must have ended
                ' it.
                Assert.True(p.WaitForExit(3000))
                Assert.True(TableExists(WSREC.DBDir, "cap" & Now.Year))
                ' The kinds come in the order numbered by Kinds during seeding, not
                ' alphabetically.
                Assert.Equal({"OCT", "FUNDUS", "VF"}, kinds)
                Assert.Equal("FUNDUS", kind)
                ' The start shows the small bar, not the full window of 1048 by 793.
                Assert.Equal(New Size(234, 61), size)
                Assert.Equal(New Point(40, 30), place)
            End Sub)
    End Sub

    <Fact>
    Sub J1_ABrokenUserSettingsFileIsReportedAndTheProgramStops()
        Run(Sub()
                Settings().Save()
                ' The settings file sits in a folder chosen by the settings system, so the newest
                ' user.config under local application data is taken, the one just saved.
                Dim file = IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                    "user.config", IO.SearchOption.AllDirectories).OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Last
                Dim good = IO.File.ReadAllText(file)
                Try
                    ' Unreadable XML; Reload makes the settings read it at once.
                    IO.File.WriteAllText(file, "<configuration><broken")
                    seltaNix.My.MySettings.Default.Reload()
                    ' One message box is expected and answered, after which Main must return
                    ' without running the window.
                    OnModal(Reply())
                    Program.Main()
                    Assert.Contains("설정", Messages.Single)
                Finally
                    ' Restored in any case, or every later test would start from the broken file.
                    IO.File.WriteAllText(file, good)
                    seltaNix.My.MySettings.Default.Reload()
                End Try
            End Sub)
    End Sub

    <Fact>
    Sub J2_ADragOnTheFullScreenFormSavesTheArea()
        Run(Sub()
                Dim f = Main()
                Dim full As Rectangle
                ' Runs once the full-screen form opens modally from btnSet's click, which blocks
                ' until the form closes.
                OnModal(Sub(ss)
                            full = ss.Bounds
                            ' Painted first, so the mouse events meet a drawn form.
                            ss.Refresh()
                            Mouse(ss, "MouseDown", 100, 80)
                            Mouse(ss, "MouseMove", 100, 80)
                            ' From (100,80) to (60,150): left edge min(100,60)=60, top 80, width
                            ' 40, height 70.
                            Mouse(ss, "MouseMove", 60, 150)
                            Mouse(ss, "MouseUp", 60, 150)
                        End Sub)
                f.btnSet.PerformClick()
                ' The main window's closing save keeps the area.
                f.Close()
                Dim s = Settings()
                Assert.Equal(Screen.PrimaryScreen.Bounds.Size, full.Size)
                ' Dragged up-right to down-left: the area still has its top left corner and a positive size.
                Assert.Equal({60, 80, 40, 70}, {s.x, s.y, s.w, s.h})
                Assert.True(s.isNewScreenshotSetting)
            End Sub)
    End Sub

    <Fact>
    Sub J5_AScreenshotCopiesTheSavedAreaIntoTheListAndOpensTheWindow()
        Run(Sub()
                Dim s = Settings()
                ' A saved area of 50 by 40 at (5,6).
                s.x = 5 : s.y = 6 : s.w = 50 : s.h = 40 : s.isNewScreenshotSetting = False : s.Save()
                Dim f = Main()
                f.btnScreenShot.PerformClick()
                Assert.Equal(1, f.icList.Count)
                ' The captured image has the area's size.
                Assert.Equal(New Size(50, 40), f.icList.GetImageList.Single.Size)
                ' Taking a screenshot opens the window to full size.
                Assert.Equal(New Size(1048, 793), f.Size)
                ' A width of 0 counts as no area: the button only warns and adds nothing.
                s.w = 0 : s.Save()
                OnModal(Reply())
                f.btnScreenShot.PerformClick()
                Assert.Equal("설정을 먼저 해주세요.", Messages.Single)
                Assert.Equal(1, f.icList.Count)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J8_AChartNumberAndEnterShowThePatientOfTheDateAndItsHistory()
        Run(Sub()
                Clear("9001")
                Store("9001", D, "OCT", 30)
                Dim f = Main()
                ' The date is set before the chart, since Enter looks the patient up for this
                ' date.
                f.dtiYmd.Value = getDate(D)
                f.txtChart.Text = "9001"
                Key(f.txtChart, Keys.Enter)
                ' The type is the latest visit's on or before the date, the age the one at the date.
                Assert.Equal("차트: 9001(홍길동) 성/나이:M/45 유형: 의료급여 ", f.lblInfo.Text)
                ' Enter rewrites the box as chart and name.
                Assert.Equal("9001(홍길동)", f.txtChart.Text)
                ' One row per stored image: here one image of size 30.
                Assert.Equal(1, f.sprHis.Sheets(0).RowCount)
                ' An unknown chart clears the label.
                f.txtChart.Text = "0000"
                Key(f.txtChart, Keys.Enter)
                Assert.Equal("", f.lblInfo.Text)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J11_SaveFilesTheCheckedImagesUnderOneNumberedHeader()
        Run(Sub()
                Clear("9002")
                Dim f = Main() ' dated today: the images go into this year's table, made at the start
                f.txtChart.Text = "9002"
                Key(f.txtChart, Keys.Enter)
                ' No VF header exists for 9002 today, so the first save makes a new one.
                csCombo.SelectedValue(f.cmbKind, 0) = "VF"
                ' The second argument is the check; only checked images are saved.
                f.icList.Add(Pic(20, 10), True)
                f.icList.Add(Pic(30, 10), True)
                f.icList.Add(Pic(40, 10), False)
                ' One answer per save.
                OnModal(Reply(), Reply())
                f.btnSave.PerformClick()
                f.icList.Add(Pic(50, 10), True)
                f.btnSave.PerformClick() ' the same chart, date and kind: the same header, numbered on
                Assert.Equal({"저장되었습니다.", "저장되었습니다."}, Messages)
                ' The header of today, this chart and this kind that is not marked deleted.
                Dim ca = Rows("SELECT ca_auto FROM ca WHERE ca_chart = '9002' AND ca_ymd = ?1 AND ca_etc = 'VF' AND ca_dc <> '1'", Now.ToString("yyyyMMdd"))
                Dim caps = Rows($"SELECT cap_no, cap_image FROM cap{Now.Year} WHERE cap_caauto = ?1 ORDER BY cap_no", ca.Single()(0))
                ' Numbering runs on across both saves.
                Assert.Equal({1, 2, 3}, caps.Select(Function(r) CInt(r(0))))
                ' Widths 20, 30 and 50: the unchecked 40 was never stored.
                Assert.Equal({20, 30, 50}, caps.Select(Function(r) ImgLoad(DecompressByte_FromByte(r(1))).Width))
                ' Saved images leave the list; only the unchecked one stays.
                Assert.Equal(1, f.icList.Count)
                ' The history now shows the three stored images.
                Assert.Equal(3, f.sprHis.Sheets(0).RowCount)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J11_WithoutPatientImageOrKindNothingIsStored()
        Run(Sub()
                Clear("9003")
                Dim f = Main()
                ' Checks run patient, then images, then kind; each save stops at the first missing
                ' one.
                f.dtiYmd.Value = getDate(D)
                OnModal(Reply(), Reply(), Reply())
                f.icList.Add(Pic(20, 10), True)
                ' No chart has been entered yet.
                f.btnSave.PerformClick()
                f.txtChart.Text = "9003"
                Key(f.txtChart, Keys.Enter)
                ' The patient is loaded, but the list is empty.
                f.icList.ClearAll()
                f.btnSave.PerformClick()
                f.icList.Add(Pic(20, 10), True)
                ' Patient and image are present, but no kind is selected.
                f.cmbKind.SelectedIndex = -1
                f.btnSave.PerformClick()
                Assert.Equal({"환자를 먼저 선택하세요.", "스크린샷을 먼저 찍으세요.", "종류를 먼저 선택하세요."}, Messages)
                ' None of the three attempts wrote a header.
                Assert.Empty(Rows("SELECT 1 FROM ca WHERE ca_chart = '9003'"))
                f.Close()
            End Sub)
    End Sub
    ''' <summary>
    ''' Looks up a history column by its label, so the tests do not depend on column positions.
    ''' </summary>
    Private Shared Function Col(f As frmScreenShotControl, label As String) As Integer
        Return f.sprHis.Sheets(0).Columns(label).Index
    End Function

    ''' <summary>The main window, opened full size on the date D with the chart loaded.</summary>
    Private Shared Function Loaded(chart As String) As frmScreenShotControl
        Dim f = Main()
        ' The first click of btnView opens the full window, where the history grid is.
        f.btnView.PerformClick()
        ' The date is set before the chart, so the history is read up to D.
        f.dtiYmd.Value = getDate(D)
        f.txtChart.Text = chart
        Key(f.txtChart, Keys.Enter)
        Return f
    End Function

    <Fact>
    Sub J3_TheNumbersFormShowsTheAreaSavesEditsAndDropsThemOnClose()
        Run(Sub()
                Dim s = Settings()
                ' Area at (11,12), 13 by 14, which the numbers form must show.
                s.x = 11 : s.y = 12 : s.w = 13 : s.h = 14 : s.Save()
                Dim f = Main()
                Dim shown As Integer() = Nothing
                ' First opening: the width is changed to 300 and saved.
                OnModal(Sub(m)
                            Dim l = DirectCast(m, frmScreenLocationSetting)
                            shown = {l.ii_X.Value, l.ii_Y.Value, l.ii_width.Value, l.ii_height.Value}
                            l.ii_width.Value = 300
                            l.btnSave.PerformClick()
                        End Sub,
                        Sub(m)
                            ' Second opening: X is changed to 99, but the form is closed without
                            ' saving.
                            DirectCast(m, frmScreenLocationSetting).ii_X.Value = 99
                            DirectCast(m, frmScreenLocationSetting).btnClose.PerformClick()
                        End Sub)
                ' A right-button release on btnSet opens the numbers form modally; the call
                ' returns when it closes.
                Mouse(f.btnSet, "MouseUp", 5, 5, MouseButtons.Right)
                Mouse(f.btnSet, "MouseUp", 5, 5, MouseButtons.Right)
                Assert.Equal({11, 12, 13, 14}, shown)
                s = Settings()
                ' Width 300 is kept from the save; X is still 11, so the closed form's edit was
                ' dropped.
                Assert.Equal({11, 12, 300, 14}, {s.x, s.y, s.w, s.h})
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J4_TheSavedAreaIsDrawnRedAndHatchedUntilAClickOrEsc()
        Run(Sub()
                Dim s = Settings()
                ' The area spans x 200 to 230 and y 100 to 120; the sampled pixels 202 to 204 at y
                ' 110 lie inside it.
                s.x = 200 : s.y = 100 : s.w = 30 : s.h = 20 : s.Save()
                Dim f = Main()
                Dim px As New List(Of Color)
                OnModal(Sub(v)
                            ' Painted and given time, so the screen copy holds the drawing.
                            v.Refresh()
                            Pump(100)
                            Using b As New Bitmap(3, 1), g = Graphics.FromImage(b)
                                ' Copies three screen pixels, starting at x 202, into the bitmap.
                                g.CopyFromScreen(202, 110, 0, 0, b.Size)
                                px.AddRange({b.GetPixel(0, 0), b.GetPixel(1, 0), b.GetPixel(2, 0)})
                            End Using
                            ' A click closes this view; the second view is closed by Esc.
                            Mouse(v, "MouseClick", 5, 5)
                        End Sub,
                        Sub(v) Key(v, Keys.Escape),
                        Reply())
                ' Two openings, one per handler: first closed by a click, then by Esc.
                f.btnSettingView.PerformClick()
                f.btnSettingView.PerformClick()
                ' Hatch lines every 3 pixels from x: 203 is on one, 202 and 204 are not.
                Assert.Equal({False, True, False}, px.Select(Function(c) c.R = 255 AndAlso c.G = 0))
                ' With width 0 the button only warns, and the third handler answers.
                s.w = 0 : s.Save()
                f.btnSettingView.PerformClick()
                Assert.Equal("설정을 먼저 해주세요.", Messages.Single)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J6_KindsAreListedTypedMovedAndSavedInOrderAlsoPastNine()
        Run(Sub()
                ' Three kinds numbered 1 to 3; restored in Finally so other tests see the same
                ' list.
                Kinds("OCT", "FUNDUS", "VF")
                Try
                    Dim f = Main()
                    Dim listed As New List(Of String)
                    OnModal(Sub(k)
                                Dim ks = DirectCast(k, frmScreenShotKindSetting)
                                With ks.Spreadsheet.Sheets(0)
                                    ' Cells are found by the column labelled 종류이름.
                                    Dim c = .Columns("종류이름").Index
                                    ' Reads four rows: the three kinds and the empty row after
                                    ' them.
                                    For r = 0 To 3
                                        listed.Add(.Cells(r, c).Value)
                                    Next
                                    ' Overwrites the empty row and adds seven more: K3 to K10,
                                    ' eleven kinds in all.
                                    For r = 3 To 10
                                        .Cells(r, c).Value = "K" & r
                                    Next
                                    ' K10 moved up swaps with K9.
                                    .SetActiveCell(10, c)
                                    ks.btnUp.PerformClick()
                                    ' OCT moved down swaps with FUNDUS.
                                    .SetActiveCell(0, c)
                                    ks.btnDown.PerformClick()
                                End With
                                ' Saves, then exits; Reply answers the save's message.
                                ks.btnSave.PerformClick()
                                ks.btnExit.PerformClick()
                            End Sub, Reply())
                    f.btnKindSetting.PerformClick()
                    Assert.Equal({"OCT", "FUNDUS", "VF", Nothing}, listed)
                    Assert.Equal("저장되었습니다.", Messages.Single)
                    ' With eleven kinds the numbers reach 10 and 11; the expected order keeps K10
                    ' and K9 last, so kinds are ordered by number, not by text, where 10 and 11
                    ' would follow 1.
                    Dim saved = {"FUNDUS", "OCT", "VF", "K3", "K4", "K5", "K6", "K7", "K8", "K10", "K9"}
                    Assert.Equal(saved, f.cmbKind.Items.Cast(Of Object).Select(Function(i) i.ToString))
                    ' The shared list read from the database matches the combo.
                    Assert.Equal(saved, frmScreenShotKindSetting.GetKindList)
                    f.Close()
                Finally
                    Kinds("OCT", "FUNDUS", "VF")
                End Try
            End Sub)
    End Sub

    <Fact>
    Sub J7_TheSavedKindIsSelectedAtTheNextStart()
        Run(Sub()
                Dim f = Main()
                ' Chooses VF and saves it as the kind to start with.
                csCombo.SelectedValue(f.cmbKind, 0) = "VF"
                f.btnKindSave.PerformClick()
                f.Close()
                ' A new window, built afresh, must read the saved kind.
                Dim g = Main()
                Assert.Equal("VF", csCombo.SelectedValue(g.cmbKind, 0))
                g.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J9_TheDaysListsLoadAPatientOnADoubleClickAndFollowTheDate()
        Run(Sub()
                Clear("9001")
                Store("9001", D, "OCT", 10)
                Dim f = Main()
                f.dtiYmd.Value = getDate(D)
                ' The day's lists are the grids on the first control of uOptoList.
                Dim grids = f.uOptoList.Controls(0).Controls.OfType(Of DataGridView).ToArray
                Dim charts = Function(g As DataGridView) g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value).ToArray
                ' 9001 and 9002 have optometry rows dated D.
                Assert.Equal({"9001", "9002"}, charts(grids(0)))
                Assert.Equal({"9003"}, charts(grids(1)))
                ' A double-click on a row loads its patient, as Enter would.
                [On](grids(1), "CellDoubleClick", New DataGridViewCellEventArgs(0, 0))
                Assert.StartsWith("차트: 9003(이철수)", f.lblInfo.Text)
                [On](grids(0), "CellDoubleClick", New DataGridViewCellEventArgs(0, 0))
                Assert.StartsWith("차트: 9001(홍길동) 성/나이:M/45 유형: 의료급여", f.lblInfo.Text)
                ' The one image stored for 9001 on D.
                Assert.Equal(1, f.sprHis.Sheets(0).RowCount)
                ' The day's list follows the date: on 20250309 only 9003's optometry row matches.
                f.dtiYmd.Value = getDate("20250309")
                Assert.Equal({"9003"}, charts(grids(0)))
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J10_APatientWrittenIntoSlotOneIsLoadedWithinASecond()
        Run(Sub()
                Dim f = Main()
                ' Slot 1 takes a request written as chart|date.
                CsMemory.SetMappedFile(1, "9001|" & D)
                ' 1.5 seconds, enough for a reader that checks within a second.
                Pump(1500)
                Assert.Equal(D, f.dtiYmd.Value.ToString("yyyyMMdd"))
                Assert.StartsWith("차트: 9001(홍길동)", f.lblInfo.Text)
                ' The request is emptied once it is read.
                Assert.Equal("", CsMemory.GetMappedFile(1))
                ' A request without a date is read and dropped: the patient stays.
                CsMemory.SetMappedFile(1, "9002|")
                Pump(1500)
                Assert.Equal("", CsMemory.GetMappedFile(1))
                Assert.StartsWith("차트: 9001(홍길동)", f.lblInfo.Text)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J12_ClearingTheImageListAsksFirst()
        Run(Sub()
                Dim f = Main()
                f.icList.Add(Pic(10, 10), True)
                f.icList.Add(Pic(10, 10), False)
                ' No keeps the list; Yes clears it.
                OnModal(Reply(DialogResult.No), Reply(DialogResult.Yes))
                f.btnClearImage.PerformClick()
                ' Both images are still there after No.
                Assert.Equal(2, f.icList.Count)
                f.btnClearImage.PerformClick()
                ' Yes clears checked and unchecked images alike.
                Assert.Equal(0, f.icList.Count)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J13_HistoryShowsTheVisitDatesUpToTheDateOrTheSearchedRange()
        Run(Sub()
                Clear("9001")
                ' Forty images on one date in 2024, then one image on each of three later dates,
                ' one of them after D.
                Store("9001", "20241220", "OCT", Enumerable.Repeat(10, 40).ToArray)
                Store("9001", "20250105", "VF", 12)
                Store("9001", D, "OCT", 13)
                Store("9001", "20250401", "OCT", 14)
                Dim f = Loaded("9001")
                With f.sprHis.Sheets(0)
                    ' 40 + 1 + 1: the 20250401 image lies after D and is left out.
                    Assert.Equal(42, .RowCount)
                    Dim dates = Enumerable.Range(0, 4).Select(Function(r) .Cells(r, Col(f, "일자")).Value).ToArray
                    ' Newest first; the date is written only on the first row of each date, so the
                    ' second 20241220 row shows none.
                    Assert.Equal({"2025-03-10", "2025-01-05", "2024-12-20", Nothing}, dates)
                    ' Images are read for the rows on screen, and for the others as they scroll in.
                    Assert.IsAssignableFrom(Of Image)(.Cells(0, Col(f, "이미지")).Value)
                    Assert.Null(.Cells(41, Col(f, "이미지")).Value)
                    ' Making the last row active scrolls it into view, which reads its image.
                    .SetActiveCell(41, 0)
                    Assert.IsAssignableFrom(Of Image)(.Cells(41, Col(f, "이미지")).Value)
                    f.dateHsymd.Value = getDate("20250101")
                    f.dateHeymd.Value = getDate("20250410")
                    ' From 20250101 to 20250410: the 2024 images fall out and 20250401 comes in.
                    f.btnSearch.PerformClick()
                    Assert.Equal({"2025-04-01", "2025-03-10", "2025-01-05"}, Enumerable.Range(0, .RowCount).Select(Function(r) .Cells(r, Col(f, "일자")).Value))
                End With
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J14_DeletingTheSelectedRowsMarksImagesAndTheEmptiedHeaderDeleted()
        Run(Sub()
                Clear("9003")
                Dim ca = Store("9003", D, "OCT", 10, 11)
                Dim f = Loaded("9003")
                ' Rows 0 and 1, all columns: the two images of the header.
                f.sprHis.Sheets(0).AddSelection(0, -1, 2, -1)
                ' The first Delete is refused; the second is accepted and reported.
                OnModal(Reply(DialogResult.No), Reply(DialogResult.Yes), Reply())
                Key(f.sprHis, Keys.Delete)
                ' Refused: both rows stay.
                Assert.Equal(2, f.sprHis.Sheets(0).RowCount)
                Key(f.sprHis, Keys.Delete)
                Assert.Equal({"선택된 항목들을 삭제하시겠습니까?", "선택된 항목들을 삭제하시겠습니까?", "삭제되었습니다."}, Messages)
                ' The images are marked with cap_dc '1', not removed.
                Assert.Equal({"1", "1"}, Rows("SELECT cap_dc FROM cap2025 WHERE cap_caauto = ?1", ca).Select(Function(r) r(0)))
                ' With no image left, the header is marked too.
                Assert.Equal("1", Rows("SELECT ca_dc FROM ca WHERE ca_auto = ?1", ca).Single()(0))
                Assert.Equal(0, f.sprHis.Sheets(0).RowCount)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J15_ChangingTheKindMovesTheImagesAndDropsTheEmptiedHeader()
        Run(Sub()
                Clear("9003")
                ' OCT holds two images and VF one, all on D.
                Dim oct = Store("9003", D, "OCT", 10, 11)
                Dim vf = Store("9003", D, "VF", 12)
                Dim f = Loaded("9003")
                ' Rows 0 and 1, the two OCT images.
                f.sprHis.Sheets(0).AddSelection(0, -1, 2, -1)
                ' The kind dialog's list is set to VF and confirmed.
                OnModal(Sub(dlg)
                            dlg.Controls.OfType(Of ListBox).Single.SelectedItem = "VF"
                            dlg.DialogResult = DialogResult.OK
                        End Sub, Reply())
                ' A right click on the kind column of the selection opens the dialog.
                Fire(f.sprHis, "CellClick", f.sprHis, New FarPoint.Win.Spread.CellClickEventArgs(0, Col(f, "종류"), MouseButtons.Right, False))
                Assert.Equal("변경되었습니다.", Messages.Single)
                ' All three images now belong to the VF header.
                Assert.Equal({vf, vf, vf}, Rows("SELECT cap_caauto FROM cap2025 JOIN ca ON ca_auto = cap_caauto WHERE ca_chart = '9003' AND cap_etc = 'VF'").Select(Function(r) CInt(r(0))))
                ' The OCT header, left empty, is marked deleted.
                Assert.Equal("1", Rows("SELECT ca_dc FROM ca WHERE ca_auto = ?1", oct).Single()(0))
                ' The kind appears only on the first row of its group, like the date.
                Assert.Equal({"VF", Nothing, Nothing}, Enumerable.Range(0, 3).Select(Function(r) f.sprHis.Sheets(0).Cells(r, Col(f, "종류")).Value))
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J16_CheckBoxesFollowTheMenuAndTheHeader()
        Run(Sub()
                Clear("9003")
                Store("9003", D, "OCT", 10, 11, 12)
                Dim f = Loaded("9003")
                Dim c = Col(f, "C")
                Dim checks = Function() Enumerable.Range(0, 3).Select(Function(r) CBool(f.sprHis.Sheets(0).Cells(r, c).Value)).ToArray
                ' Row -1 is the header of the check column.
                Dim header = New FarPoint.Win.Spread.CellClickEventArgs(-1, c, MouseButtons.Left, True)
                Fire(f.sprHis, "CellClick", f.sprHis, header)
                Assert.Equal({True, True, True}, checks())
                ' A second header click unchecks them all.
                Fire(f.sprHis, "CellClick", f.sprHis, header)
                Assert.Equal({False, False, False}, checks())
                f.sprHis.Sheets(0).AddSelection(1, -1, 1, -1)
                ' A right click on a row opens the context menu cms.
                Fire(f.sprHis, "CellClick", f.sprHis, New FarPoint.Win.Spread.CellClickEventArgs(1, Col(f, "일자"), MouseButtons.Right, False))
                Assert.True(f.cms.Visible)
                ' 선택 checks the selected row only.
                f.Tool선택.PerformClick()
                Assert.Equal({False, True, False}, checks())
                f.Tool전체선택.PerformClick()
                ' After all rows are checked, 취소 unchecks the selected row 1, leaving rows 0 and 2
                ' checked.
                f.Tool취소.PerformClick()
                Assert.Equal({True, False, True}, checks())
                f.Tool전체취소.PerformClick()
                Assert.Equal({False, False, False}, checks())
                f.cms.Close()
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J17_DownloadWritesTheCheckedLoadedImagesAndRemembersTheFolder()
        Run(Sub()
                Clear("9003")
                Store("9003", D, "OCT", 10, 11)
                Dim dir = TempDir(), picked = TempDir()
                Dim s = Settings()
                ' The folder the dialog should open at.
                s.Path = dir : s.Save()
                Dim f = Loaded("9003")
                ' Only row 1 is checked.
                f.sprHis.Sheets(0).Cells(1, Col(f, "C")).Value = True
                ' The row's Tag holds its CapModel, whose Auto goes into the file name.
                Dim auto = CType(f.sprHis.Sheets(0).Cells(1, 0).Tag, CapModel).Auto
                OnModal(Sub(dlg) ' the dialog opens at the saved folder; another one is picked
                            Dim tree = dlg.Controls.OfType(Of TreeView).Single
                            ' The dialog's tree keeps its FolderBrowserDialog in the private field
                            ' parentDialog; setting SelectedPath there picks the other folder
                            ' before OK is pressed.
                            CType(tree.GetType.GetField("parentDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(tree), FolderBrowserDialog).SelectedPath = picked
                            dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                        End Sub, Reply(), Reply())
                ' The first click saves the checked image; the second finds nothing checked, so
                ' the first save also cleared the checks.
                f.btnHistorySave.PerformClick()
                f.btnHistorySave.PerformClick()
                ' The file is named chart_date_auto.jpg.
                Assert.Equal({$"9003_{D}_{auto}.jpg"}, IO.Directory.GetFiles(picked).Select(Function(x) IO.Path.GetFileName(x)))
                Assert.Equal({"1개 이미지가 저장되었습니다.", "선택된 이미지가 없습니다. 저장할 항목을 체크해주세요."}, Messages)
                ' The chosen folder becomes the saved one.
                Assert.Equal(picked, Settings().Path)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J26_TheWindowTogglesItsSizeMovesByItsTitleAndSavesItsPlaceOnExit()
        Run(Sub()
                Dim f = Main()
                ' btnView toggles between the full window and the bar.
                f.btnView.PerformClick()
                Assert.Equal(New Size(1048, 793), f.Size)
                f.btnView.PerformClick()
                Assert.Equal(New Size(234, 61), f.Size)
                Dim p = f.Location
                ' Cursor and event points both move by (50,30) between press and release, and the
                ' window must move by that much.
                Cursor.Position = p + New Size(20, 10)
                Mouse(f.lblTitle, "MouseDown", 20, 10)
                Cursor.Position = p + New Size(70, 40)
                Mouse(f.lblTitle, "MouseMove", 70, 40)
                Mouse(f.lblTitle, "MouseUp", 70, 40)
                Assert.Equal(p + New Size(50, 30), f.Location)
                ' Exit closes and disposes the window and saves its place.
                f.btnExit.PerformClick()
                Assert.True(f.IsDisposed)
                Assert.Equal(p + New Size(50, 30), Settings().location)
            End Sub)
    End Sub
End Class
