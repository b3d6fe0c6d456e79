Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would. Each test runs on its own STA thread against the
''' database of dbcon.ini beside the tests; modal windows are answered by the handlers a test gives.
''' </summary>
Module Ui
    ''' <summary>The texts of the message boxes answered by Reply, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Handled As New HashSet(Of Form)
    Public Const D As String = "20250310"

    Sub Run(test As Action)
        Dim err As ExceptionDispatchInfo = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    Db()
                                    Messages.Clear()
                                    test()
                                Catch ex As Exception
                                    err = ExceptionDispatchInfo.Capture(ex)
                                Finally
                                    ' What a failed test left open must not meet the next test.
                                    For Each f In Application.OpenForms.Cast(Of Form).ToArray
                                        f.Dispose()
                                    Next
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        err?.Throw()
    End Sub

    Private Seeded As Boolean
    ''' <summary>Opens the database once and lays down the patients, visits, lists and kinds the tests use.</summary>
    Sub Db()
        If Seeded Then Return
        BasePath = AppDomain.CurrentDomain.BaseDirectory
        DbConLoad(True)
        Exec("DELETE FROM optometry WHERE op_ymd IN (?1, '20250309')", D)
        Exec("REPLACE INTO wj VALUES ('9001','홍길동','M','19800105'),('9002','김영희','F','19921130'),('9003','이철수','M','20010720')")
        Exec("REPLACE INTO bh VALUES ('9001','20250101','건강보험'),('9001',?1,'의료급여'),('9001','20250401','일반'),('9002',?1,'건강보험'),('9003',?1,'일반')", D)
        Exec("INSERT INTO optometry(op_chart, op_ymd, op_yuhyung) VALUES ('9001',?1,'의료급여'),('9002',?1,'건강보험'),('9003','20250309','일반')", D)
        Exec("REPLACE INTO ibwon VALUES ('9003',?1,'','일반')", D)
        Exec("REPLACE INTO wks VALUES (1,'밝은','안과의원')")
        Kinds("OCT", "FUNDUS", "VF")
        ' The program's start creates ca and this year's table; past years' tables hold older data.
        Main().Close()
        TableCreate(myCon, New List(Of cspVarSetup.clsVarSetup.CreateTableRecord) From {
            New cspVarSetup.clsVarSetup.CreateTableRecord(WSREC.DBDir, "cap2024", "cap"),
            New cspVarSetup.clsVarSetup.CreateTableRecord(WSREC.DBDir, "cap2025", "cap")})
        Seeded = True
    End Sub

    Sub Exec(sql As String, ParamArray args() As Object)
        Using cmd As New MySqlCommand(sql, myCon)
            For i = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("?" & (i + 1), args(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Function Rows(sql As String, ParamArray args() As Object) As DataRow()
        Return My_SELECT(myCon, sql, WSREC.DBDir, args).Select()
    End Function

    Sub Kinds(ParamArray names() As String)
        Exec("DELETE FROM baselist WHERE bl_gubun = '스크린샷_종류'")
        For i = 0 To names.Length - 1
            pelnodexModCommon.clsBaseList.Replace("스크린샷_종류", names(i), i + 1)
        Next
    End Sub

    ''' <summary>A header of the chart, date and kind with one image per size, as the program stores them.</summary>
    Function Store(chart As String, ymd As String, kind As String, ParamArray sizes() As Integer) As Integer
        Dim vm As New CaViewModel(Nothing, "S", chart, ymd, kind)
        Dim ca = vm.CaInsert(vm.GetCaAuto, "")
        For Each s In sizes
            vm.CapInsert(ca, "", CompressByte(Image2Byte(Pic(s, s), Imaging.ImageFormat.Bmp)))
        Next
        Return ca
    End Function

    ''' <summary>Forgets the chart's headers, so its history starts empty.</summary>
    Sub Clear(chart As String)
        Exec("DELETE FROM ca WHERE ca_chart = ?1", chart)
    End Sub

    Function Pic(w As Integer, h As Integer, Optional c As Color = Nothing) As Bitmap
        Dim b As New Bitmap(w, h)
        Using g = Graphics.FromImage(b)
            g.Clear(If(c.IsEmpty, Color.SteelBlue, c))
        End Using
        Return b
    End Function

    ''' <summary>The program's main window as the start opens it, shown.</summary>
    Function Main() As frmScreenShotControl
        Dim f As New frmScreenShotControl
        f.Show()
        Pump()
        Return f
    End Function

    Sub Pump(Optional ms As Integer = 200)
        Dim until = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>Calls each handler, in order, with the next modal window that opens.</summary>
    Sub OnModal(ParamArray handlers() As Action(Of Form))
        If handlers.Length = 0 Then Return
        Dim tm As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(
                                    Function(x) x.Modal AndAlso x.Visible AndAlso Not Handled.Contains(x))
                                If f Is Nothing Then Return
                                tm.Stop()
                                Handled.Add(f)
                                OnModal(handlers.Skip(1).ToArray)
                                handlers(0)(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Notes a message box's text and answers it.</summary>
    Function Reply(Optional result As DialogResult = DialogResult.OK) As Action(Of Form)
        Return Sub(f)
                   Messages.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                   f.DialogResult = result
               End Sub
    End Function

    ''' <summary>Types a file name into a save dialog and presses Save.</summary>
    Function SaveAs(path As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Calls a control's protected On... method, as a mouse or key would.</summary>
    Sub [On](target As Object, name As String, e As EventArgs)
        target.GetType.GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(target, {e})
    End Sub

    Sub Mouse(target As Control, name As String, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        [On](target, name, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    Sub Key(target As Control, k As Keys)
        [On](target, "KeyDown", New KeyEventArgs(k))
    End Sub

    ''' <summary>Raises a Visual Basic event of the control from outside, as the control itself would.</summary>
    Sub Fire(target As Object, eventName As String, ParamArray args() As Object)
        Dim t = target.GetType
        Dim fld As FieldInfo = Nothing
        While fld Is Nothing
            fld = t.GetField(eventName & "Event", BindingFlags.NonPublic Or BindingFlags.Instance)
            t = t.BaseType
        End While
        CType(fld.GetValue(target), [Delegate])?.DynamicInvoke(args)
    End Sub

    ''' <summary>The program's shared settings, read again as last saved.</summary>
    Function Settings() As seltaNix.My.MySettings
        seltaNix.My.MySettings.Default.Reload()
        Return seltaNix.My.MySettings.Default
    End Function

    Function TempDir() As String
        Dim p = IO.Path.Combine(IO.Path.GetTempPath, "seltaNix-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(p)
        Return p
    End Function
End Module
