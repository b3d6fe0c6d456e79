' Holds the summary of the selected chart (chart, name, type, sex, age and an op number) for data
' binding to the UI. Each property setter stores a value only when it differs, then signals that
' the two display strings, infoText and txtChartText, should be re-read. SetData replaces all the
' fields at once with a single round of signals. SetInfo clears the fields and then fills them
' from the wj record joined to its most recent bh row on or before a given date.
Imports DevComponents.DotNetBar.Controls
Imports cspModCommon.modCommon
Imports System.ComponentModel
Imports MySql.Data.MySqlClient


Public Class SelectedInfoModel : Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub onPropertyChanged(ByVal name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    ' Mono's simple bindings listen for <property>Changed events rather than PropertyChanged.
    Public Event infoTextChanged As EventHandler
    Public Event txtChartTextChanged As EventHandler

    ''' <summary>
    ''' Only the two derived display strings are announced, since those are what the UI binds to.
    ''' PropertyChanged is raised first and the named events second.
    ''' </summary>
    Private Sub onPpChange()
        onPropertyChanged("infoText")
        onPropertyChanged("txtChartText")
        RaiseEvent infoTextChanged(Me, EventArgs.Empty)
        RaiseEvent txtChartTextChanged(Me, EventArgs.Empty)
    End Sub

    Private Shared Function SqlStr(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private _Chart As String
    Public Property Chart As String
        Get
            Return _Chart
        End Get
        Set(ByVal value As String)
            ' VB string inequality treats Nothing and "" as equal, so replacing Nothing with ""
            ' raises no signal.
            If _Chart <> value Then
                _Chart = value
                onPpChange()
            End If
        End Set
    End Property

    Private _Suname As String
    Public Property Suname As String
        Get
            Return _Suname
        End Get
        Set(ByVal value As String)
            If _Suname <> value Then
                _Suname = value
                onPpChange()
            End If
        End Set
    End Property

    Private _Yuhyung As String
    Public Property Yuhyung As String
        Get
            Return _Yuhyung
        End Get
        Set(ByVal value As String)
            If _Yuhyung <> value Then
                _Yuhyung = value
                onPpChange()
            End If
        End Set
    End Property

    Private _Sex As String
    Public Property Sex As String
        Get
            Return _Sex
        End Get
        Set(ByVal value As String)
            If _Sex <> value Then
                _Sex = value
                onPpChange()
            End If
        End Set
    End Property

    Private _Nai As String
    Public Property Nai As String
        Get
            Return _Nai
        End Get
        Set(ByVal value As String)
            If _Nai <> value Then
                _Nai = value
                onPpChange()
            End If
        End Set
    End Property

    Private _opAuto As Integer
    Public Property OpAuto As Integer
        Get
            Return _opAuto
        End Get
        Set(ByVal value As Integer)
            ' OpAuto changes also raise the signals, although neither display string uses this
            ' value.
            If _opAuto <> value Then
                _opAuto = value
                onPpChange()
            End If
        End Set
    End Property

    Public ReadOnly Property infoText As String
        Get
            ' Both strings are empty while no chart is selected, whatever the other fields hold.
            Return If(Chart = "", "",
                $"차트: {Chart}({Suname}) 성/나이:{Sex}/{Nai} 유형: {Yuhyung} ")
        End Get
    End Property

    Public ReadOnly Property txtChartText As String
        Get
            Return If(Chart = "", "", $"{Chart}({Suname})")
        End Get
    End Property

    ''' <summary>
    ''' Writes the backing fields directly so that one call raises a single round of signals.
    ''' Calling it with no arguments clears every field.
    ''' </summary>
    Public Sub SetData(Optional Chart As String = "", Optional Suname As String = "", Optional Yuhyung As String = "", Optional Sex As String = "", Optional Nai As String = "", Optional opAuto As Integer = 0)
        _Chart = Chart
        _Suname = Suname
        _Yuhyung = Yuhyung
        _Sex = Sex
        _Nai = Nai
        _opAuto = opAuto

        onPpChange()
    End Sub

    Public Function SetInfo(Chart As String, Ymd As String)
        ' Clearing first means a chart that is not found leaves the display blank and not showing
        ' the previous selection.
        SetData()

        Dim sql As String = $"
        SELECT wj_suname, wj_sex, wj_birthday, bh_yuhyung FROM wj
        INNER JOIN bh 
        ON wj_chart = bh_chart
           AND bh_chymd <= '{SqlStr(Ymd)}'
        WHERE wj_chart = '{SqlStr(Chart)}'
        ORDER BY bh_chymd DESC "
        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                Dim wj_birthday As String = Trim("" & .Item("wj_birthday"))
                ' Val keeps only the leading number in the first three characters of
                ' AgeCalculate's result, so a result that begins with "45" becomes "45".
                Dim wj_nai As String = Val(Left(AgeCalculate(Ymd, wj_birthday), 3)).ToString
                SetData(Chart, Trim("" & .Item("wj_suname")),
                        Trim("" & .Item("bh_yuhyung")),
                        Trim("" & .Item("wj_sex")),
                        wj_nai, 0)
            End With
        End If
        dt.Dispose()

        ' True only when a row was found for a non-empty chart.
        Return Me.Chart <> ""
    End Function
End Class
