Imports System.IO
Imports System.IO.Compression
Imports MySql.Data.MySqlClient

Namespace cspModCommon
    Public Module modCommon
        Public Structure WsRecord
            Public DBDir As String
        End Structure
        Public Structure WksRecord
            Public Myung1 As String
            Public Myung2 As String
        End Structure

        ''' <summary>
        ''' This is the shared connection opened by DbConLoad and passed by the callers shown to
        ''' My_SELECT.
        ''' </summary>
        Public myCon As MySqlConnection
        Public BasePath As String
        ''' <summary>
        ''' DBDir holds the database name from dbcon.ini; queries pass it so that NewCommand
        ''' switches the connection to it.
        ''' </summary>
        Public WSREC As WsRecord
        ' Clinic names by wks_no (table wks), filled by BaseListDataRead.
        Public WKSREC(1) As WksRecord

        ' Reads dbcon.ini (key=value lines) beside the exe and opens myCon. ShowError: report a failure.
        Public Function DbConLoad(ShowError As Boolean) As Boolean
            Try
                Dim kv As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                ' Lines without "=" or starting with it are skipped, a key repeated later
                ' overrides the earlier value, and keys match ignoring case.
                For Each line In File.ReadAllLines(Path.Combine(BasePath, "dbcon.ini"))
                    Dim p = line.IndexOf("="c)
                    If p > 0 Then kv(line.Substring(0, p).Trim) = line.Substring(p + 1).Trim
                Next
                ' A missing key or a non-numeric port throws here and ends in the Catch, so the
                ' function returns False without opening a connection.
                Dim cs As New MySqlConnectionStringBuilder With {
                    .Server = kv("host"), .Port = CUInt(kv("port")), .Database = kv("database"),
                    .UserID = kv("user"), .Password = kv("password"), .CharacterSet = "utf8mb4", .SslMode = MySqlSslMode.Disabled}
                myCon = New MySqlConnection(cs.ConnectionString)
                myCon.Open()
                WSREC.DBDir = cs.Database
                Return True
            Catch ex As Exception
                If ShowError Then Msg("DB 연결 오류: " & ex.Message, MessageBoxButtons.OK, 1, "")
                Return False
            End Try
        End Function

        Public Sub BaseListDataRead()
            Dim dt = My_SELECT(myCon, "SELECT wks_no, wks_myung1, wks_myung2 FROM wks", WSREC.DBDir)
            ' Starting at 1 keeps the array at least two slots long even when the table is empty.
            Dim n = 1
            For Each dr As DataRow In dt.Rows
                n = Math.Max(n, CInt(dr("wks_no")))
            Next
            ' ReDim without Preserve drops the previous names, and the array is sized to the
            ' highest wks_no; e.g. numbers 1 and 3 give slots 0 to 3, with 0 and 2 left empty.
            ReDim WKSREC(n)
            For Each dr As DataRow In dt.Rows
                WKSREC(dr("wks_no")).Myung1 = "" & dr("wks_myung1")
                WKSREC(dr("wks_no")).Myung2 = "" & dr("wks_myung2")
            Next
        End Sub

        ' Command on con (opened if needed) in database db; args are bound to ?1, ?2, ...
        Friend Function NewCommand(con As MySqlConnection, sql As String, db As String, ParamArray args() As Object) As MySqlCommand
            ' The connection is reopened on demand, so callers need not check its state.
            If con.State <> ConnectionState.Open Then con.Open()
            If db <> "" AndAlso con.Database <> db Then con.ChangeDatabase(db)
            Dim cmd As New MySqlCommand(sql, con)
            ' With no args the loop runs from 0 to -1 and binds nothing; otherwise args(0) becomes
            ' ?1, args(1) becomes ?2 and so on, matching the placeholders in the SQL.
            For i = 0 To If(args Is Nothing, 0, args.Length) - 1
                cmd.Parameters.AddWithValue("?" & (i + 1), args(i))
            Next
            Return cmd
        End Function

        Public Function My_SELECT(con As MySqlConnection, sql As String, db As String, ParamArray args() As Object) As DataTable
            Dim dt As New DataTable
            Using cmd = NewCommand(con, sql, db, args), da As New MySqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Function

        ' Returns the affected rows; id receives the new auto id of an INSERT.
        Public Function My_EXECUTE(con As MySqlConnection, sql As String, db As String, Optional ByRef id As Long = 0) As Integer
            Using cmd = NewCommand(con, sql, db)
                My_EXECUTE = cmd.ExecuteNonQuery()
                ' LastInsertedId is copied out before the command is disposed.
                id = cmd.LastInsertedId
            End Using
        End Function

        Public Function BlobExecute(con As MySqlConnection, sql As String, db As String, blobs As Byte()()) As Integer
            ' Each blob goes through the ParamArray as its own argument, so the first binds to ?1
            ' and the second to ?2, in array order.
            Using cmd = NewCommand(con, sql, db, blobs)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function TableExists(db As String, table As String) As Boolean
            ' db is used twice: as the database to switch to and as the schema name bound to ?1.
            Return My_SELECT(myCon, "SELECT 1 FROM information_schema.tables WHERE table_schema = ?1 AND table_name = ?2",
                             db, db, table).Rows.Count > 0
        End Function

        ' Group "cap": table ca is the header table, cap<year> an image table.
        Public Sub TableCreate(con As MySqlConnection, tables As List(Of cspVarSetup.clsVarSetup.CreateTableRecord))
            For Each t In tables
                ' Backticks inside the name are doubled so the quoted identifier cannot be closed
                ' early.
                Dim name = "`" & t.Table.Replace("`", "``") & "`"
                Dim cols As String = Nothing
                ' Only group "cap" is handled: "ca" gets the header layout and any other name
                ' starting with "cap" gets the image layout; every other table leaves cols as
                ' Nothing and nothing is run.
                If t.Group = "cap" AndAlso t.Table = "ca" Then
                    cols = "ca_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY, ca_chart VARCHAR(20) NOT NULL DEFAULT '',
 ca_yuhyung VARCHAR(20) NOT NULL DEFAULT '', ca_ymd VARCHAR(8) NOT NULL DEFAULT '', ca_gubun VARCHAR(10) NOT NULL DEFAULT '',
 ca_etc VARCHAR(100) NOT NULL DEFAULT '', ca_chamgo VARCHAR(500) NOT NULL DEFAULT '', ca_indate VARCHAR(14) NOT NULL DEFAULT '',
 ca_inuser VARCHAR(20) NOT NULL DEFAULT '', ca_upuser VARCHAR(20) NOT NULL DEFAULT '', ca_update VARCHAR(14) NOT NULL DEFAULT '',
 ca_dc CHAR(1) NOT NULL DEFAULT '0', ca_dcuser VARCHAR(20) NOT NULL DEFAULT '', ca_dcdate VARCHAR(14) NOT NULL DEFAULT '',
 KEY (ca_chart, ca_ymd)"
                ElseIf t.Group = "cap" AndAlso t.Table.StartsWith("cap") Then
                    cols = "cap_auto INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cap_caauto INT NOT NULL DEFAULT 0,
 cap_chart VARCHAR(20) NOT NULL DEFAULT '', cap_yuhyung VARCHAR(20) NOT NULL DEFAULT '', cap_ymd VARCHAR(8) NOT NULL DEFAULT '',
 cap_gubun VARCHAR(10) NOT NULL DEFAULT '', cap_etc VARCHAR(100) NOT NULL DEFAULT '', cap_no INT NOT NULL DEFAULT 0,
 cap_indate VARCHAR(14) NOT NULL DEFAULT '', cap_inuser VARCHAR(20) NOT NULL DEFAULT '', cap_image LONGBLOB,
 cap_dc CHAR(1) NOT NULL DEFAULT '0', cap_dcuser VARCHAR(20) NOT NULL DEFAULT '', cap_dcdate VARCHAR(14) NOT NULL DEFAULT '',
 KEY (cap_caauto)"
                End If
                ' IF NOT EXISTS makes repeat calls harmless for tables already there, and each
                ' table is created in its own record's database.
                If cols IsNot Nothing Then My_EXECUTE(con, $"CREATE TABLE IF NOT EXISTS {name} ({cols}) DEFAULT CHARSET=utf8mb4", t.DB)
            Next
        End Sub

        ' "yyyyMMdd" to a Date; defaultValue when the text is no such date.
        Public Function getDate(ymd As String, Optional defaultValue As Date = Nothing) As Date
            Dim d As Date
            ' A default of Nothing is Date.MinValue, which AgeCalculate uses to detect a bad date.
            Return If(Date.TryParseExact(ymd, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture,
                                         Globalization.DateTimeStyles.None, d), d, defaultValue)
        End Function

        ' Full years at ymd of someone born on birthday (both yyyyMMdd), e.g. "35세"; "" when invalid.
        Public Function AgeCalculate(ymd As String, birthday As String) As String
            Dim d = getDate(ymd), b = getDate(birthday)
            If d = Date.MinValue OrElse b = Date.MinValue Then Return ""
            Dim age = d.Year - b.Year
            ' One is subtracted when the birthday has not yet come in ymd's year, e.g. ymd
            ' 20240301 and birthday 19900415 give 34, then 33.
            If d < b.AddYears(age) Then age -= 1
            Return age & "세"
        End Function

        ' Digits laid into a mask: sFormat("20261215", "0000-00-00") = "2026-12-15".
        Public Function sFormat(value As String, mask As String) As String
            ' Val reads only the leading number, so text that starts with no digits is formatted
            ' as 0.
            Return Format(Val(value), mask)
        End Function

        Public Function [get](Of T)(arr As T(), index As Integer) As T
            ' A null array or an out-of-range index gives the default of T instead of throwing.
            If arr Is Nothing OrElse index < 0 OrElse index >= arr.Length Then Return Nothing
            Return arr(index)
        End Function

        Public Function CompressByte(data As Byte()) As Byte()
            Using ms As New MemoryStream
                ' The gzip stream is closed before ToArray so its final block and footer are
                ' written into ms; MemoryStream.ToArray still works after the stream is closed.
                Using gz As New GZipStream(ms, CompressionMode.Compress)
                    gz.Write(data, 0, data.Length)
                End Using
                Return ms.ToArray()
            End Using
        End Function

        Public Function DecompressByte_FromByte(data As Byte()) As Byte()
            Using gz As New GZipStream(New MemoryStream(data), CompressionMode.Decompress), ms As New MemoryStream
                ' The whole decompressed content is read into memory and returned as a new array.
                gz.CopyTo(ms)
                Return ms.ToArray()
            End Using
        End Function

        Public Function Image2Byte(image As Image, format As Imaging.ImageFormat) As Byte()
            Using ms As New MemoryStream
                ' The image is encoded in the given format into the returned bytes.
                image.Save(ms, format)
                Return ms.ToArray()
            End Using
        End Function

        ' A Bitmap that no longer needs the stream.
        Public Function ImgLoad(data As Byte()) As Image
            If data Is Nothing Then Return Nothing
            Using ms As New MemoryStream(data), img = Image.FromStream(ms)
                ' Image.FromStream needs its stream for the image's lifetime, so the pixels are
                ' copied into a new Bitmap and both the stream and the first image are disposed.
                Return New Bitmap(img)
            End Using
        End Function

        ' kind: 1 information, 2 question.
        Public Function Msg(text As String, buttons As MessageBoxButtons, kind As Integer, title As String) As DialogResult
            ' Any kind other than 2 gets the information icon.
            Return MessageBox.Show(text, title, buttons, If(kind = 2, MessageBoxIcon.Question, MessageBoxIcon.Information))
        End Function
    End Module
End Namespace
