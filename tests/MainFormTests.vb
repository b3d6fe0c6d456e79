''' <summary>The jobs of the main window (frmScreenShotControl) and the forms it opens.</summary>
Public Class MainFormTests

    <Fact>
    Sub J1_StartEndsOtherInstancesCreatesTheYearTableAndShowsTheSavedKindAndPlace()
        Run(Sub()
                Dim s = Settings()
                s.kind = "FUNDUS" : s.location = New Point(40, 30) : s.Save()
                Exec("DROP TABLE IF EXISTS cap" & Now.Year)
                ' Another seltaNix process: Mono names a process after its binary.
                Dim other = IO.Path.Combine(TempDir(), "seltaNix")
                IO.File.Copy("/bin/sleep", other)
                Dim p = Process.Start(other, "60")
                Dim kinds As String() = Nothing, kind = "", size As Size, place As Point
                Dim tm As New Timer With {.Interval = 300, .Enabled = True}
                AddHandler tm.Tick, Sub()
                                        tm.Stop()
                                        Dim f = seltaNix.My.MyProject.Forms.frmScreenShotControl
                                        kinds = f.cmbKind.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray
                                        kind = csCombo.SelectedValue(f.cmbKind, 0)
                                        size = f.Size : place = f.Location
                                        f.Close()
                                    End Sub
                Program.Main()
                Assert.True(p.WaitForExit(3000))
                Assert.True(TableExists(WSREC.DBDir, "cap" & Now.Year))
                Assert.Equal({"OCT", "FUNDUS", "VF"}, kinds)
                Assert.Equal("FUNDUS", kind)
                Assert.Equal(New Size(234, 61), size)
                Assert.Equal(New Point(40, 30), place)
            End Sub)
    End Sub

    <Fact>
    Sub J1_ABrokenUserSettingsFileIsReportedAndTheProgramStops()
        Run(Sub()
                Settings().Save()
                Dim file = IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                    "user.config", IO.SearchOption.AllDirectories).OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Last
                Dim good = IO.File.ReadAllText(file)
                Try
                    IO.File.WriteAllText(file, "<configuration><broken")
                    seltaNix.My.MySettings.Default.Reload()
                    Dim opened = False
                    AddHandler Application.Idle, Sub() opened = opened OrElse Application.OpenForms.OfType(Of frmScreenShotControl).Any
                    OnModal(Reply())
                    Program.Main()
                    Assert.Contains("설정", Messages.Single)
                    Assert.False(opened)
                Finally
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
                OnModal(Sub(ss)
                            full = ss.Bounds
                            ss.Refresh()
                            Mouse(ss, "MouseDown", 100, 80)
                            Mouse(ss, "MouseMove", 100, 80)
                            Mouse(ss, "MouseMove", 60, 150)
                            Mouse(ss, "MouseUp", 60, 150)
                        End Sub)
                f.btnSet.PerformClick()
                Dim s = Settings()
                Assert.Equal(Screen.PrimaryScreen.Bounds.Size, full.Size)
                ' Dragged up-right to down-left: the area still has its top left corner and a positive size.
                Assert.Equal({60, 80, 40, 70}, {s.x, s.y, s.w, s.h})
                Assert.True(s.isNewScreenshotSetting)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J5_AScreenshotCopiesTheSavedAreaIntoTheListAndOpensTheWindow()
        Run(Sub()
                Dim s = Settings()
                s.x = 5 : s.y = 6 : s.w = 50 : s.h = 40 : s.isNewScreenshotSetting = False : s.Save()
                Dim f = Main()
                f.btnScreenShot.PerformClick()
                Assert.Equal(1, f.icList.Count)
                Assert.Equal(New Size(50, 40), f.icList.GetImageList.Single.Size)
                Assert.Equal(New Size(1048, 793), f.Size)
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
                f.dtiYmd.Value = getDate(D)
                f.txtChart.Text = "9001"
                Key(f.txtChart, Keys.Enter)
                ' The type is the latest visit's on or before the date, the age the one at the date.
                Assert.Equal("차트: 9001(홍길동) 성/나이:M/45 유형: 의료급여 ", f.lblInfo.Text)
                Assert.Equal("9001(홍길동)", f.txtChart.Text)
                Assert.Equal(1, f.sprHis.Sheets(0).RowCount)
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
                Dim f = Main()
                f.dtiYmd.Value = getDate(D)
                f.txtChart.Text = "9002"
                Key(f.txtChart, Keys.Enter)
                csCombo.SelectedValue(f.cmbKind, 0) = "VF"
                f.icList.Add(Pic(20, 10), True)
                f.icList.Add(Pic(30, 10), True)
                f.icList.Add(Pic(40, 10), False)
                OnModal(Reply())
                f.btnSave.PerformClick()
                Assert.Equal("저장되었습니다.", Messages.Single)
                Dim ca = Rows("SELECT ca_auto FROM ca WHERE ca_chart = '9002' AND ca_ymd = ?1 AND ca_etc = 'VF' AND ca_dc <> '1'", D)
                Dim caps = Rows("SELECT cap_no, cap_image FROM cap2025 WHERE cap_caauto = ?1 ORDER BY cap_no", ca.Single()(0))
                Assert.Equal({1, 2}, caps.Select(Function(r) CInt(r(0))))
                Assert.Equal(30, ImgLoad(DecompressByte_FromByte(caps(1)(1))).Width)
                Assert.Equal(1, f.icList.Count)
                Assert.Equal(2, f.sprHis.Sheets(0).RowCount)
                f.Close()
            End Sub)
    End Sub

    <Fact>
    Sub J11_WithoutPatientImageOrKindNothingIsStored()
        Run(Sub()
                Clear("9003")
                Dim f = Main()
                f.dtiYmd.Value = getDate(D)
                OnModal(Reply(), Reply(), Reply())
                f.icList.Add(Pic(20, 10), True)
                f.btnSave.PerformClick()
                f.txtChart.Text = "9003"
                Key(f.txtChart, Keys.Enter)
                f.icList.ClearAll()
                f.btnSave.PerformClick()
                f.icList.Add(Pic(20, 10), True)
                f.cmbKind.SelectedIndex = -1
                f.btnSave.PerformClick()
                Assert.Equal({"환자를 먼저 선택하세요.", "스크린샷을 먼저 찍으세요.", "종류를 먼저 선택하세요."}, Messages)
                Assert.Empty(Rows("SELECT 1 FROM ca WHERE ca_chart = '9003'"))
                f.Close()
            End Sub)
    End Sub
End Class
