' Captures screen images, keeps them in icList, and saves them compressed under the current chart,
' date and kind. A history grid lists saved captures and loads each image only when its row
' scrolls into view. A chart can be chosen from a command-line argument, from a "chart|date"
' string that Timer1 polls from mapped memory, from a double-click in uOptoList, or from txtChart.
' Each of these sets si, the selection that lblInfo and txtChart are bound to, and then reloads
' the history. LoadChk stays False until Load runs and again while dates are set in code, so the
' date-change handlers do not reload lists half-way.
Imports cspModCommon.clsWj
Imports cspModCommon.modCommon
Imports cspModCommon
Imports cspModComSpread

Public Class frmScreenShotControl
    ''' <summary>
    ''' Passed to every CaViewModel built with a user record, when saving, loading history, changing
    ''' kind and deleting.
    ''' </summary>
    Friend mUsrR As cspVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' Declared WithEvents so that frmSS_onScreenShot receives each captured bitmap; ScreenShowLoad
    ''' replaces and disposes it on every call.
    ''' </summary>
    Private WithEvents frmSS As frmScreenShot
    Private ms As My.MySettings
    ''' <summary>
    ''' Holds the current chart, yuhyung and OpAuto that saving and history queries read; lblInfo
    ''' and txtChart are bound to it.
    ''' </summary>
    Private si As SelectedInfoModel
    ''' <summary>
    ''' Both dtiYmd ValueChanged handlers do nothing while this is False, so dates set in code cause
    ''' no extra reloads.
    ''' </summary>
    Private LoadChk As Boolean = False
    ''' <summary>
    ''' True while the form is expanded; btnView flips it through ReSizeForm.
    ''' </summary>
    Private bodyView As Boolean = False
    ''' <summary>
    ''' Windows message sent when a registered hotkey is pressed.
    ''' </summary>
    Private Const WM_HOTKEY = &H312

    Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        MyProcessKill()

        ' Opens the shared connection only when none exists or it is closed, so a connection that
        ' is already open is reused.
        If myCon Is Nothing OrElse myCon.State = ConnectionState.Closed Then
            BasePath = Application.StartupPath
            DbConLoad(True)
        End If

        BaseListDataRead()


        SpreadSetCursor(Me)

        ' LoadChk is still False here, so these assignments fire no reloads.
        dtiYmd.Value = Now
        dateHsymd.Value = Now
        dateHeymd.Value = Now

        ' Must run after dtiYmd is set, because the yearly table name is taken from Ymd.
        CreateTables()

        ms = My.Settings
        si = New SelectedInfoModel
        Location = ms.location
        ' Starts collapsed; the grid and list appear after a capture or a click on btnView.
        ReSizeForm(False)
        KindComboSet()
        ' Restores the kind that was last saved with btnKindSave.
        csCombo.SelectedValue(cmbKind, 0) = ms.kind
        uOptoList.ListLoad(Nothing, Nothing)
        sprHis.Sheets(0).RowCount = 0

        ' Binds to si with OnValidation updates, so changes that si makes in code show up in these
        ' controls.
        lblInfo.DataBindings.Add("Text", si, "infoText", False, DataSourceUpdateMode.OnValidation)
        txtChart.DataBindings.Add("Text", si, "txtChartText", False, DataSourceUpdateMode.OnValidation)

        ' ImagesDisplay fills only the visible rows, so it has to run again whenever the visible
        ' set of rows changes.
        AddHandler sprHis.TopChange, Sub() ImagesDisplay()
        AddHandler sprHis.RowHeightChanged, Sub() ImagesDisplay()
        AddHandler sprHis.SizeChanged, Sub() ImagesDisplay()
        ' This runs alongside dtiYmd_ValueChanged, and both check LoadChk. This one reloads the
        ' optometry list and the history for the new date.
        AddHandler dtiYmd.ValueChanged, Sub(s, e)
                                            If LoadChk Then
                                                uOptoList.ListLoad(Nothing, dtiYmd.Value.ToString("yyyyMMdd"))
                                                HistoryListLoad(False)
                                            End If
                                        End Sub

        Dim args As String()
        For Each ctl As Object In New Object() {lblTitle, pnlTop, flpnlTop}
            Dim dragEvent As New MouseDragEvent_Form(Me, ctl)
        Next
        ' Index 1 is the first argument after the executable path. ChartLoadByData ignores
        ' anything that is not "chart|date", including a missing argument, which Split turns into
        ' a single empty element.
        args = Environment.GetCommandLineArgs()
        ChartLoadByData([get](Of String)(args, 1))

        ' Hotkey id 1 is the value WndProc matches to trigger btnScreenShot.
        CsHotKey.RegisterHotKey(Handle, 1, 1, 90)
    End Sub
    ''' <summary>
    ''' Kills every other process named seltaNix, so only this instance keeps running. Failures such
    ''' as access denied are ignored.
    ''' </summary>
    Private Function MyProcessKill() As Boolean
        Dim MeProcessID As Integer = Process.GetCurrentProcess.Id '자신의 PID를 구한다
        Dim aProcesses As Process() = Process.GetProcessesByName("seltaNix")
        Dim i As Integer
        For i = 0 To aProcesses.Count - 1
            Try
                With aProcesses(i)
                    If .Id <> MeProcessID Then .Kill()
                End With
            Catch ex As Exception
            End Try
        Next
        Return True
    End Function

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' WParam carries the id of the hotkey that was pressed.
        If m.Msg = WM_HOTKEY Then
            Select Case m.WParam.ToString()
                Case "1"
                    ' Goes through the button, so the SettingSaved check and the hiding of the
                    ' form still apply.
                    btnScreenShot.PerformClick()
                Case Else
            End Select
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub CreateTables()
        ' Ensures the "ca" table and a year table named "cap" plus the first four characters of
        ' Ymd exist. Each year's captures therefore go to their own table.
        TableCreate(myCon,
            New List(Of cspVarSetup.clsVarSetup.CreateTableRecord) From {
                New cspVarSetup.clsVarSetup.CreateTableRecord(WSREC.DBDir, "ca", "cap"),
                New cspVarSetup.clsVarSetup.CreateTableRecord(WSREC.DBDir, "cap" & Strings.Left(Ymd, 4), "cap")
            })
    End Sub

    Private Sub frmScreenShotControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        Timer1.Start()
        ' Set after construction, so date changes made by the user reload data from now on.
        LoadChk = True
    End Sub
    ''' <summary>
    ''' The yyyyMMdd strings returned by these properties are the date keys passed to every query.
    ''' </summary>
    Private ReadOnly Property Ymd As String
        Get
            Return dtiYmd.Value.ToString("yyyyMMdd")
        End Get
    End Property
    Private ReadOnly Property HsYmd As String
        Get
            Return dateHsymd.Value.ToString("yyyyMMdd")
        End Get
    End Property
    Private ReadOnly Property HeYmd As String
        Get
            Return dateHeymd.Value.ToString("yyyyMMdd")
        End Get
    End Property
    Private ReadOnly Property Kind As String
        Get
            Return csCombo.SelectedValue(cmbKind, 0)
        End Get
    End Property
    Private ReadOnly Property Path As String
        Get
            Return ms.Path
        End Get
    End Property

    Private Function ImageToCompressBytes(image As Image) As Byte()
        ' BMP is lossless, so the image is stored without quality loss before compression.
        Return CompressByte(Image2Byte(image, Imaging.ImageFormat.Bmp))
    End Function

    Private Sub KindComboSet()
        ' Remembers the current selection so that rebuilding the items does not lose it.
        Dim tempItem As String = csCombo.SelectedValue(cmbKind, 0)
        Dim ls = frmScreenShotKindSetting.GetKindList
        cmbKind.Items.Clear()
        For i As Integer = 0 To ls.Count - 1
            Dim s = ls(i)
            csCombo.ItemsAdd(cmbKind, s, s)
        Next
        If tempItem <> "" Then
            csCombo.SelectedValue(cmbKind, 0) = tempItem
        End If
        ' With a single kind, it is selected automatically so saving is not blocked by an empty
        ' Kind.
        If cmbKind.Items.Count = 1 Then cmbKind.SelectedIndex = 0
    End Sub
    Private Sub ScreenShowLoad(gu As frmScreenShot.Gubun)
        frmSS = New frmScreenShot(gu)
        ' Modal, so this method returns only after the capture or settings screen closes.
        frmSS.ShowDialog()
        frmSS.Dispose()
        ' Only after a capture is this form brought back to the front.
        If gu = frmScreenShot.Gubun.screenShot Then Activate()
    End Sub

    Private Sub frmSS_onScreenShot(image As Bitmap) Handles frmSS.onScreenShot
        '스크린샷이 완료된후 이벤트가 발생함. 이미지리스트에 이미지가 추가됨
        icList.Add(image, True)
    End Sub

    Private Function SettingSaved() As Boolean
        ' A new settings instance reads the stored values instead of the in-memory ms. A w of zero
        ' makes capture and viewing refuse to start.
        Dim msTemp As New My.MySettings
        If msTemp.w = 0 Then
            Msg("설정을 먼저 해주세요.", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        Return True
    End Function

    Private Sub btnScreenShot_Click(sender As Object, e As EventArgs) Handles btnScreenShot.Click
        If SettingSaved() Then
            ' The form is hidden so it does not appear in the capture.
            Opacity = 0
            ScreenShowLoad(frmScreenShot.Gubun.screenShot)
            ' Expands the form so the new capture and the history can be seen.
            ReSizeForm(True)
            Opacity = 1
        End If
    End Sub

    Private Sub btnSet_MouseUp(sender As Object, e As MouseEventArgs) Handles btnSet.MouseUp
        If e.Button = MouseButtons.Right Then
            Using fs As New frmScreenLocationSetting
                fs.ShowDialog()
                ' The dialog saved through the same shared settings, so ms already holds its values.
                ms = My.Settings
            End Using
        End If
    End Sub

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        ' No SettingSaved check here, because this mode is the one that stores the settings.
        ScreenShowLoad(frmScreenShot.Gubun.settingSave)
    End Sub

    Private Sub btnSettingView_Click(sender As Object, e As EventArgs) Handles btnSettingView.Click
        If SettingSaved() Then
            ScreenShowLoad(frmScreenShot.Gubun.settingView)
        End If

    End Sub

    Private Sub btnKindSetting_Click(sender As Object, e As EventArgs) Handles btnKindSetting.Click
        Dim f As New frmScreenShotKindSetting
        f.ShowDialog()
        f.Dispose()
        ' Rebuilds the combo after kinds are edited, keeping the current choice.
        KindComboSet()
    End Sub

    Private Sub frmScreenShotControl_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the window position so the constructor can restore it next time.
        ms.location = Location
        ms.Save()
    End Sub

    Private Sub txtChart_Set_ChartLoaded(Chart As String) Handles txtChart.Set_ChartLoaded
        ' A chart typed into txtChart uses the date currently in the picker.
        ChartLoad(Chart, Ymd)
    End Sub

    Private Sub ChartLoad(chart As String, ymdValue As String)
        ' si must be updated first, because HistoryListLoad reads si.Chart.
        si.SetInfo(chart, ymdValue)
        HistoryListLoad()
    End Sub
    Private Sub HistoryListLoad(Optional isSearch As Boolean = False)
        sprHis.Sheets(0).RowCount = 0


        ' Without a search, the range runs from the earliest of the dates returned by GetYmds
        ' (asked for with a limit of 30) up to Ymd. With a search, the two range pickers set it.
        Dim bs As New CaViewModel(mUsrR, "S", si.Chart, Ymd, Kind)
        Dim ls As List(Of String) = bs.GetYmds(Ymd, True, "", "", 30)
        Dim minYmd As String
        Dim maxYmd As String
        If isSearch Then
            minYmd = HsYmd
            maxYmd = HeYmd
        Else
            minYmd = ls.Min()
            maxYmd = Ymd
        End If
        '조회된 날짜들에 대한 리스트를 가져옴
        Dim lss = bs.GetModelsCap("", minYmd, maxYmd, "", 0, 0, 0)
        ' After loading, the range pickers show the range used. When nothing is found, both are
        ' reset to Ymd.
        If lss.Count = 0 Then
            dateHsymd.Value = getDate(Ymd, Date.MinValue)
            dateHeymd.Value = getDate(Ymd, Date.MinValue)
            Exit Sub
        Else
            dateHsymd.Value = getDate(minYmd, Date.MinValue)
            dateHeymd.Value = getDate(Ymd, Date.MinValue)
        End If

        ' Date and kind are written only on the first row of each run with the same Ymd|Etc. For
        ' example, three captures of one date and kind show the date once, followed by two blank
        ' label cells. This relies on such rows arriving next to each other.
        Dim i As Integer = -1
        Dim oldYmdEtc As String = ""
        sprHis.SuspendLayout()
        With sprHis.Sheets(0)
            'bulk data insert
            .RowCount = lss.Count
            For Each cap As CapModel In lss
                i += 1
                ' The CapModel in column 0 is what delete, kind change, image fill and bulk save
                ' read back.
                .Cells(i, 0).Tag = cap
                Dim currYmdEtc = cap.Ymd & "|" & cap.Etc
                If oldYmdEtc <> currYmdEtc Then
                    .Cells(i, .Columns("일자").Index).Value = sFormat(cap.Ymd, "0000-00-00")
                    .Cells(i, .Columns("종류").Index).Value = cap.Etc
                End If
                oldYmdEtc = currYmdEtc
                ' The image can be empty here; ImagesDisplay fetches it once the row is visible.
                .Cells(i, .Columns("이미지").Index).Value = cap.image
            Next
        End With
        '화면에 보이는 이미지들을 송출
        ImagesDisplay()
        sprHis.ResumeLayout()
    End Sub
    Private Sub DataLoadFromOptometryAuto(opAuto As Integer)
        ' A zero id or no matching record leaves everything unchanged.
        If opAuto > 0 Then
            Dim lso = OptometryData.GetList(opAuto, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "*")
            If lso.Count > 0 Then
                Dim o = lso(0)
                DataLoadFromOptometry(o.chart, o.suname, o.ymd, o.yuhyung)
            End If
        End If
    End Sub

    Private Sub SetDateTimeInput(ymdValue As String)
        ' Silences the ValueChanged handlers so the list is reloaded once here and dateHeymd is
        ' not overwritten.
        LoadChk = False
        dtiYmd.Value = getDate(ymdValue, Date.MinValue)
        uOptoList.ListLoad(Nothing, ymdValue)
        LoadChk = True
    End Sub

    Private Sub DataLoadFromOptometry(chart As String, suname As String, ymdValue As String, yuhyung As String)
        SetDateTimeInput(ymdValue)
        Dim bj As WjStruct = GetData(chart, {"wj_sex", "wj_birthday"})
        ' Val reads the leading digits of the first three characters, so an age text that starts
        ' with 45 followed by a non-digit gives 45.
        Dim age As Integer = Val(Strings.Left(AgeCalculate(ymdValue, bj.birthday), 3))
        si.SetData(chart, suname, yuhyung, bj.sex, age, 0)
        HistoryListLoad()
    End Sub

    Private Sub uOptoList_CellDoubleClicked(sender As Object, e As OptometryModel) Handles uOptoList.CellDoubleClicked
        DataLoadFromOptometry(e.chart, e.suname, e.ymd, e.yuhyung)
    End Sub

    Private Sub uOptoList_CellDoubleClicked_Ibwon(sender As Object, e As clsIt.Itch) Handles uOptoList.CellDoubleClicked_Ibwon
        ' Uses the picker's date instead of a date taken from the clicked record.
        DataLoadFromOptometry(e.chart, e.suname, dtiYmd.Value.ToString("yyyyMMdd"), e.yuhyung)
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' A chart, at least one capture and a kind are all required before anything is written.
        If si.Chart = "" Then Msg("환자를 먼저 선택하세요.", MessageBoxButtons.OK, 1, "") : Exit Sub
        If icList.Count = 0 Then Msg("스크린샷을 먼저 찍으세요.", MessageBoxButtons.OK, 1, "") : Exit Sub
        If Kind = "" Then Msg("종류를 먼저 선택하세요.", MessageBoxButtons.OK, 1, "") : Exit Sub

        If ScreenShotSave() Then
            Msg("저장되었습니다.", MessageBoxButtons.OK, 1, "")
            icList.ClearCheckedItems()
            HistoryListLoad()
        End If
    End Sub

    Private Function ScreenShotSave() As Boolean
        ' Gets the ca id for this chart, date and kind. The id that CaInsert returns is the one
        ' every cap row below is attached to.
        Dim bsA As New CaViewModel(mUsrR, "S", si.Chart, Ymd, Kind)
        Dim ca_aut As Integer = bsA.GetCaAuto
        ca_aut = bsA.CaInsert(ca_aut, si.Yuhyung)

        For Each image In icList.GetImageList
            Dim bytes = ImageToCompressBytes(image)
            bsA.CapInsert(ca_aut, si.Yuhyung, bytes)
        Next
        ' Returns True whenever it completes; a failed insert surfaces as an exception instead.
        Return True
    End Function


    Private Sub UpdateKind(cap As CapModel, newKind As String)
        ' Moves the capture under the ca record for the new kind on the same date, creating that
        ' record through CaInsert when needed.
        Dim bsA As New CaViewModel(mUsrR, "S", si.Chart, cap.Ymd, newKind)
        Dim ca_aut As Integer = bsA.GetCaAuto
        ca_aut = bsA.CaInsert(ca_aut, si.Yuhyung)
        bsA.UpdateCapKind(cap.Auto, ca_aut, newKind)
        ' Then checks the old kind's ca record and deletes it once no captures point to it.
        bsA = New CaViewModel(mUsrR, "S", si.Chart, cap.Ymd, cap.Etc)
        ca_aut = bsA.GetCaAuto
        Dim fg As Integer = bsA.GetModelsCap("", "", "", "", ca_aut, 0, 0).Count
        If fg = 0 Then
            bsA.CaDelete(ca_aut)
        End If

    End Sub
    Private Sub sprHis_KeyDown(sender As Object, e As KeyEventArgs) Handles sprHis.KeyDown
        If e.KeyCode = Keys.Delete Then
            With sprHis.Sheets(0)
                If .RowCount = 0 Then Exit Sub
                Dim ls = modComSpread.GetSelectionRowList(sprHis.Sheets(0))
                If ls.Count = 0 Then Exit Sub
                ' The wording adds a plural suffix when more than one row is selected.
                If Msg($"선택된 항목{If(ls.Count = 1, "", "들")}을 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub
                For Each i In ls
                    ' A row without a CapModel tag ends the handler at once; rows handled before
                    ' it stay deleted and the grid is not reloaded.
                    If TypeOf .Cells(i, 0).Tag IsNot CapModel Then Exit Sub
                    Dim cap = CType(.Cells(i, 0).Tag, CapModel)
                    Dim bs As New CaViewModel(mUsrR, "S", cap.Chart, cap.Ymd, cap.Etc)

                    bs.CapDelete(cap.caAuto, cap.Auto)
                Next
                Msg("삭제되었습니다.", MessageBoxButtons.OK, 1, "")
                HistoryListLoad()
            End With
        End If
    End Sub

    Private Sub sprHis_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHis.CellClick
        ' A left click on the C header checks every row if any is unchecked, and otherwise
        ' unchecks all. With three rows and one unchecked, the first click checks all three and
        ' the next click clears them.
        If e.ColumnHeader AndAlso e.Button = MouseButtons.Left AndAlso e.Column = sprHis.Sheets(0).Columns("C").Index Then  '컬럼해더에서
            ClearSpread(HasUncheckedRow())
        End If


        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader Then  '마우스우측클릭
            SetActiveCell_RClick(sender, e)

            ' A lazy iterator, so it reads the current selection again each time it is enumerated.
            Dim ls = GetSelectedCapModels()

            With sprHis.Sheets(0)
                Select Case e.Column
                    Case .Columns("C").Index, .Columns("일자").Index
                        ' The context menu offers select and cancel for the selected rows or for
                        ' all rows.
                        cms.Show(MousePosition)
                    Case .Columns("종류").Index
                        Dim kindList = frmScreenShotKindSetting.GetKindList
                        ' A blank choice or an empty selection changes nothing.
                        Dim s_kind = myDialog.ShowList("선택된 항목들의 종류를 변경합니다.", kindList)
                        If Not String.IsNullOrWhiteSpace(s_kind) AndAlso ls.Any Then
                            For Each cap In ls
                                UpdateKind(cap, s_kind)
                            Next
                            Msg("변경되었습니다.", MessageBoxButtons.OK, 1, "")
                            HistoryListLoad()
                        End If
                    Case .Columns("이미지").Index
                        ' Rows that have not been scrolled into view yet may still have no image.
                        Dim ims As Image() = ls.Select(Function(x) x.image).ToArray
                        Dim cht As String = si.Chart
                        If ims.Length > 0 Then
                            Dim f As New Viewer(ims, cht)
                            f.Show()
                        End If
                End Select
            End With
        End If
    End Sub

    Private Sub ReSizeForm(View As Boolean)
        SuspendLayout()
        bodyView = View
        ' Expanding reloads the optometry list for the picker date. The two sizes are fixed, one
        ' for the expanded form and one for the collapsed strip.
        If View Then
            uOptoList.ListLoad(Nothing, dtiYmd.Value.ToString("yyyyMMdd"))
            Size = New Size(1048, 793)
        Else
            Size = New Size(234, 61)
        End If
        ResumeLayout()

    End Sub

    Private Sub btnView_Click(sender As Object, e As EventArgs) Handles btnView.Click
        ReSizeForm(Not bodyView)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub btnKindSave_Click(sender As Object, e As EventArgs) Handles btnKindSave.Click
        ms.kind = csCombo.SelectedValue(cmbKind, 0)
        ms.Save()
    End Sub

    Private Sub ImagesDisplay()
        Dim tr As Integer = sprHis.GetViewportTopRow(0)
        Dim br As Integer = sprHis.GetViewportBottomRow(0)
        ' Clamps the bottom row to the last existing row. With 5 rows and a viewport bottom of 9,
        ' rows up to index 4 are processed.
        br = If(br >= sprHis.ActiveSheet.RowCount, sprHis.ActiveSheet.RowCount - 1, br)
        With sprHis.ActiveSheet
            If .RowCount = 0 Then Exit Sub
            sprHis.SuspendLayout()
            For i As Integer = tr To br
                If TypeOf .Cells(i, 0).Tag Is CapModel Then
                    Dim cap = CType(.Cells(i, 0).Tag, CapModel)
                    ' Fetches only images that are missing, one row per query by the capture's
                    ' Auto. The result is stored in both the tag and the cell, so later scrolls
                    ' skip this row.
                    If TypeOf .Cells(i, .Columns("이미지").Index).Value IsNot Image Then
                        Dim bs As New CaViewModel
                        Dim ls = bs.GetModelsCap("", cap.Ymd, "", "", 0, cap.Auto, 1)
                        If ls IsNot Nothing AndAlso ls.Count > 0 Then
                            cap.image = ls(0).image
                            .Cells(i, 0).Tag = cap
                            .Cells(i, .Columns("이미지").Index).Value = cap.image
                        End If
                    End If
                End If
            Next
            sprHis.ResumeLayout()
        End With
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Clears the slot right after reading it, so one request is handled on one tick only. An
        ' empty slot splits into a single element and is ignored.
        Dim values As String = CsMemory.GetMappedFile(1)
        CsMemory.SetMappedFile(1, "")
        ChartLoadByData(values)
    End Sub
    Private Sub ChartLoadByData(values As String)
        Dim arr = Split(values, "|")
        ' Requires exactly one "|", with a non-blank chart and date on either side.
        If arr.Length = 2 Then
            Dim chart = [get](Of String)(arr, 0)?.Trim
            Dim ymdValue = [get](Of String)(arr, 1)?.Trim
            If chart <> "" AndAlso ymdValue <> "" Then
                Dim opAuto As Integer = OptometryData.GetAutoFromChartAndYmd(chart, ymdValue)
                ' A different optometry record is loaded in full, with name, type and age.
                ' Otherwise only the date and chart are set, which still refreshes the history.
                If opAuto > 0 AndAlso opAuto <> si.OpAuto Then
                    DataLoadFromOptometryAuto(opAuto)
                Else
                    SetDateTimeInput(ymdValue)
                    ChartLoad(chart, ymdValue)
                End If
            End If
        End If
    End Sub

    Private Sub btnClearImage_Click(sender As Object, e As EventArgs) Handles btnClearImage.Click
        If Msg("이미지를 초기화 하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub
        icList.ClearAll()
    End Sub
    '저장
    Private Sub BulkSave()
        With sprHis.Sheets(0)
            If .RowCount = 0 Then
                Msg("저장할 이미지가 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' 체크된 항목이 하나라도 있는지 먼저 확인
            Dim isAnyChecked As Boolean = False
            ' Makes sure at least one row is checked before the folder dialog is shown.
            For i As Integer = 0 To .RowCount - 1
                If .Cells(i, .Columns("C").Index).Value = True Then
                    isAnyChecked = True
                    Exit For
                End If
            Next

            If Not isAnyChecked Then
                Msg("선택된 이미지가 없습니다. 저장할 항목을 체크해주세요.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            Dim folderDlg As New System.Windows.Forms.FolderBrowserDialog()
            folderDlg.Description = "이미지를 저장할 폴더를 선택하세요"
            folderDlg.ShowNewFolderButton = True

            ' Starts at the last folder used, or at the desktop when none is stored.
            Dim initialPath As String = If(String.IsNullOrWhiteSpace(ms.Path), Environment.GetFolderPath(Environment.SpecialFolder.Desktop), ms.Path)
            folderDlg.SelectedPath = initialPath

            If folderDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim selectedPath As String = folderDlg.SelectedPath
                Dim savedCount As Integer = 0
                Dim failedCount As Integer = 0

                For i As Integer = 0 To .RowCount - 1
                    If .Cells(i, .Columns("C").Index).Value <> False AndAlso TypeOf .Cells(i, 0).Tag Is CapModel Then
                        Dim cap = CType(.Cells(i, 0).Tag, CapModel)
                        ' Only images already loaded by ImagesDisplay exist here. Checked rows
                        ' never scrolled into view are skipped and counted neither as saved nor as
                        ' failed.
                        Dim img As Image = .Cells(i, .Columns("이미지").Index).Value

                        If img IsNot Nothing Then
                            Try
                                ' Named chart_date_auto and re-encoded as JPEG, unlike the
                                ' compressed BMP kept in the database.
                                Dim fileName As String = $"{cap.Chart}_{cap.Ymd}_{cap.Auto}.jpg"
                                Dim filePath As String = IO.Path.Combine(selectedPath, fileName)
                                img.Save(filePath, System.Drawing.Imaging.ImageFormat.Jpeg)
                                savedCount += 1
                            Catch ex As Exception
                                failedCount += 1
                            End Try
                        End If
                    End If
                Next

                If savedCount > 0 Then
                    Msg($"{savedCount}개 이미지가 저장되었습니다.{If(failedCount > 0, vbNewLine & failedCount & "개 이미지 저장 실패", "")}", MessageBoxButtons.OK, 1, "")
                    ' The check marks are cleared only when at least one file was written.
                    ClearSpread(False)
                Else
                    Msg("이미지 저장에 실패했습니다.", MessageBoxButtons.OK, 1, "")
                End If

                ' 설정 파일에는 마지막으로 선택한 폴더 경로를 기억하도록 합니다.
                ms.Path = selectedPath
                ms.Save()
            End If
        End With
    End Sub


    Private Sub btnHistorySave_Click(sender As Object, e As EventArgs) Handles btnHistorySave.Click
        BulkSave()
    End Sub


    Private Sub Tool선택_Click(sender As Object, e As EventArgs) Handles Tool선택.Click
        SetValueForSelectedCells(True)
    End Sub

    Private Sub Tool취소_Click(sender As Object, e As EventArgs) Handles Tool취소.Click
        SetValueForSelectedCells(False)
    End Sub

    Private Sub Tool전체선택_Click(sender As Object, e As EventArgs) Handles Tool전체선택.Click
        ClearSpread(True)
    End Sub

    Private Sub Tool전체취소_Click(sender As Object, e As EventArgs) Handles Tool전체취소.Click
        ClearSpread(False)
    End Sub

    Private Sub ClearSpread(bool As Boolean)
        ' Sets the C check cell of every row to the given value; it clears only when passed False.
        With sprHis.ActiveSheet
            For i As Integer = 0 To .RowCount - 1
                .Cells(i, .Columns("C").Index).Value = bool
            Next
        End With
    End Sub
    Private Function HasUncheckedRow() As Boolean
        With sprHis.ActiveSheet
            For i As Integer = 0 To .RowCount - 1
                Dim bl = .Cells(i, .Columns("C").Index).Value
                ' An unset cell converts to False, so a row that was never checked counts as
                ' unchecked.
                If CBool(bl) = False Then
                    Return True
                End If
            Next
            Return False
        End With
    End Function

    Private Sub SetValueForSelectedCells(bool As Boolean)
        With sprHis.ActiveSheet
            Dim ls = .GetSelections
            sprHis.SuspendLayout()
            For Each cmr As FarPoint.Win.Spread.Model.CellRange In ls
                ' Covers each row of every selected range, whatever its columns.
                For r As Integer = cmr.Row To cmr.Row + cmr.RowCount - 1
                    .Cells(r, .Columns("C").Index).Value = bool
                Next
            Next
            sprHis.ResumeLayout()
        End With
    End Sub

    Private Sub dtiYmd_ValueChanged(sender As Object, e As EventArgs) Handles dtiYmd.ValueChanged
        If LoadChk Then
            ' Keeps the end of the search range at the chosen date.
            dateHeymd.Value = dtiYmd.Value
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        HistoryListLoad(True)
    End Sub

    ' 선택된 셀들의 행에서 CapModel 목록을 가져오는 함수
    Public Iterator Function GetSelectedCapModels() As IEnumerable(Of CapModel)
        Dim sheet = sprHis.Sheets(0)
        For Each i In modComSpread.GetSelectionRowList(sheet)
            ' Row indexes of -1 from the selection list are skipped, as are rows without a
            ' CapModel tag.
            If i = -1 Then Continue For
            Dim cap As Object = sheet.Cells(i, 0).Tag
            If TypeOf cap IsNot CapModel Then Continue For
            Yield CType(cap, CapModel)
        Next
    End Function
End Class
