''' <summary>The data calls (CaViewModel, SelectedInfoModel) and the rules the jobs rest on.</summary>
Public Class DataTests

    <Fact>
    Sub J28_HeadersOfADateWithThePatientAndOfAChartWithMoreConditions()
        Run(Sub()
                Clear("9002")
                Store("9002", D, "FUNDUS", 10)
                Dim gone = Store("9002", "20250311", "OCT", 10)
                Dim vm As New CaViewModel
                ' CaDelete marks the header rather than removing it: the unfiltered list below
                ' still holds OCT, and only the ca_dc condition hides it.
                vm.CaDelete(gone)
                Dim one = vm.GetModelCa("S", D).Single(Function(c) c.Chart = "9002")
                ' Born 19921130, the patient is 32 on 20250310; only the FUNDUS header is left on
                ' D for this chart.
                Assert.Equal({"김영희", "F", "32", "FUNDUS"}, {one.Suname, one.Sex, one.Nai, one.Etc})
                Assert.Equal({"FUNDUS", "OCT"}, vm.GetCaList("9002").Select(Function(c) c.Etc).OrderBy(Function(x) x))
                Assert.Equal({"FUNDUS"}, vm.GetCaList("9002", "*", " AND ca_dc <> '1'").Select(Function(c) c.Etc))
            End Sub)
    End Sub

    <Fact>
    Sub ImageNumbersAreNotReusedAndAHeaderLivesWhileItHasImages()
        Run(Sub()
                Clear("9003")
                Dim ca = Store("9003", D, "OCT", 10, 11)
                Dim vm As New CaViewModel(Nothing, "S", "9003", D, "OCT")
                ' Deletes the second image, numbered 2; one image remains, so the header stays.
                vm.CapDelete(ca, vm.GetModelsCap(caAuto:=ca).Last.Auto)
                Assert.Equal(ca, vm.GetCaAuto)
                ' Numbers 1 and 2 have been used; the deleted 2 still counts, so the next number
                ' is 3.
                Assert.Equal(3, vm.GetCapMaxNo(ca))
            End Sub)
    End Sub

    <Fact>
    Sub VisitDatesAndRangesSpanTheYearTables()
        Run(Sub()
                Clear("9002")
                Store("9002", "20241220", "OCT", 10)
                Store("9002", "20250105", "OCT", 10)
                Store("9002", D, "OCT", 10)
                Dim vm As New CaViewModel(Nothing, "S", "9002", D, "OCT")
                ' Newest first, only dates on or before D, cut at two.
                Assert.Equal({D, "20250105"}, vm.GetYmds(D, True, Count:=2))
                ' No cap2023 table: that year is passed over.
                Assert.Equal({D, "20250105", "20241220"}, vm.GetModelsCap("", "20231201", D).Select(Function(c) c.Ymd))
            End Sub)
    End Sub

    <Fact>
    Sub ThePatientInfoTakesTheAgeAtTheDate()
        Run(Sub()
                Dim si As New SelectedInfoModel
                ' Born 19921130: still 32 the day before the birthday, 33 on it.
                Assert.True(si.SetInfo("9002", "20251129"))
                Assert.Equal("32", si.Nai)
                si.SetInfo("9002", "20251130")
                Assert.Equal("33", si.Nai)
            End Sub)
    End Sub
End Class
