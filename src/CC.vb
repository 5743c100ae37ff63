' Shared helpers for a Windows Forms tool that works with PostgreSQL: catalog queries that list
' databases, tables and columns, writing and removing the pgpass.conf password file, string and
' number checks, message boxes, grid and form setup, and an error log. GetDbList takes explicit
' server credentials, while GetFieldList and GetTableList read the connection string from
' My.Settings.CnSt, so that setting must be filled before either is called. The shared fields hold
' OLE DB connection-string prefixes and file-dialog filters for Access and Excel. They also hold
' state that other forms share through this class, such as PreCnStEx, which CEx reads before
' exporting.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Npgsql

Public Class CC

    Public Const DLMT As Char = ","c
    ''' <summary>
    ''' Each prefix ends with "Data Source=", so a file path is appended to it. The 0 forms use Jet
    ''' 4.0 for .mdb and .xls, and the 7 forms use ACE 12.0.
    ''' </summary>
    Public Const CNST_AC0 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Password=;Data Source="
    Public Const CNST_AC7 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=;Data Source="
    Public Const CNST_EX0 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Extended Properties=Excel 8.0;Data Source="
    Public Const CNST_EX7 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Extended Properties=Excel 12.0;Data Source="
    ''' <summary>
    ''' Dialog filters paired with the prefixes above: the Jet forms admit only .mdb or .xls, and
    ''' the ACE forms admit the newer extensions as well.
    ''' </summary>
    Public Const FLT_AC0 As String = "Accessファイル (*.mdb)|*.mdb"
    Public Const FLT_AC7 As String = "Accessファイル (*.accdb;*.mdb)|*.accdb;*.mdb"
    Public Const FLT_EX0 As String = "Excelファイル (*.xls)|*.xls"
    Public Const FLT_EX7 As String = "Excelファイル (*.xls*)|*.xls*"
    Public Shared IsFirstTime As Boolean = True
    Public Shared ReadOnly AccessOP As String = Application.StartupPath & "\AccessOP.mdb"
    ''' <summary>
    ''' These start empty and are set at run time to one of the filter and prefix constants; CEx
    ''' compares PreCnStEx with CNST_EX0 to apply the old sheet limits.
    ''' </summary>
    Public Shared FilterAc As String = String.Empty
    Public Shared FilterEx As String = String.Empty
    Public Shared PreCnStAc As String = String.Empty
    Public Shared PreCnStEx As String = String.Empty
    Public Shared ReadOnly COL_CTR As Color = SystemColors.Control
    Public Shared ReadOnly COL_SCB As Color = SystemColors.ScrollBar
    Public Shared ReadOnly COL_WIN As Color = SystemColors.Window
    Public Shared ReadOnly COL_YLW As Color = Color.Yellow
    Public Const BTN_OKCANCEL As MessageBoxButtons = MessageBoxButtons.OKCancel
    Public Const ICON_QTN As MessageBoxIcon = MessageBoxIcon.Question
    Public Const ICON_ERR As MessageBoxIcon = MessageBoxIcon.Hand
    Public Const ICON_EXC As MessageBoxIcon = MessageBoxIcon.Exclamation
    Public Const ICON_INF As MessageBoxIcon = MessageBoxIcon.Asterisk
    Public Const RSLT_CANCEL As DialogResult = DialogResult.Cancel
    Public Const RSLT_OK As DialogResult = DialogResult.OK

    Public Const EXC As String = "EXC"
    Public Const INF As String = "INF"
    Public Const MSG_TTL As String = "PostgreSQL"
    Public Const BTN_OK As MessageBoxButtons = MessageBoxButtons.OK
    Private Const DEFBTN1 As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
    Public Const DEFBTN2 As MessageBoxDefaultButton = MessageBoxDefaultButton.Button2
    Private Const MSG_ERROR As String = "エラー情報"
    Private Const ENCODE_SJIS As Integer = 932
    ''' <summary>
    ''' Roaming application-data folder with a trailing backslash, so file names are appended
    ''' directly.
    ''' </summary>
    Public Shared ReadOnly ROAM_FLD As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\"
    Public Shared DB120 As DBase
    Public Shared DBOrig120 As DBase
    Public Shared Form120 As EF120
    Public Shared StateNew As Boolean
    Public Shared CntListSelectable As Integer
    Public Shared CntListSelected As Integer
    Public Const TEMP_TABLE As String = "TF120"
    Public Shared FromFile120 As String
    Public Shared ListSelectable As String()
    Public Shared ListSelected As String()
    Public Shared ToTable120 As String

    ''' <summary>
    ''' Lists the databases on a server reached with the given credentials, leaving out the three
    ''' names from GetBaseList. Connection and query errors are not caught and reach the caller, and
    ''' the rows come in catalog order because the query has no ORDER BY.
    ''' </summary>
    Public Shared Function GetDbList(server As String, user As String, port As String, pw As String) As List(Of String)
        Dim resultList As New List(Of String)
        Dim baseDB As List(Of String)
        Dim cnst As String
        Dim sql As String

        baseDB = GetBaseList()
        cnst = "Server='" & server & "';Port='" & port & "';User Id='" & user & "';Password='" & pw & "'"

        Using cn As New NpgsqlConnection(cnst)
            sql = "SELECT datname FROM pg_database"
            Using da As New NpgsqlDataAdapter(sql, cn)
                Dim drr As DataTable
                drr = New DataTable
                da.Fill(drr)
                If 0 < drr.Rows.Count Then
                    For i As Integer = 0 To drr.Rows.Count - 1
                        Dim nme As String
                        nme = drr.Rows(i)(0).ToString
                        ' The name is lowered before the comparison, so "Postgres" is dropped as
                        ' well as "postgres".
                        If baseDB.Contains(nme.ToLower) = False Then
                            resultList.Add(drr.Rows(i)(0).ToString)
                        End If

                    Next
                End If
            End Using
        End Using
        Return resultList

    End Function

    ''' <summary>
    ''' Returns the table's column names using My.Settings.CnSt. A table that does not exist gives
    ''' an empty list, and so does any error, since the partly filled list is cleared and the
    ''' exception is swallowed.
    ''' </summary>
    Public Shared Function GetFieldList(vtable As String) As List(Of String)
        Dim listField As New List(Of String)
        Dim cnst As String
        Dim sql As String
        cnst = My.Settings.CnSt
        Using cn As New NpgsqlConnection(cnst)
            ' attnum > 0 leaves out system columns, which have negative numbers, and dropped
            ' columns are left out too. The table is the one that its bare name reaches, not a
            ' namesake in another schema. ORDER BY attnum gives the table's definition order.
            sql = "SELECT att.attname FROM pg_attribute att INNER JOIN pg_class as class ON class.oid = att.attrelid WHERE att.attnum > 0 AND NOT att.attisdropped AND pg_table_is_visible(class.oid) AND class.relname = @relname ORDER BY att.attnum"
            Try
                Using da As New NpgsqlDataAdapter(sql, cn)
                    da.SelectCommand.Parameters.AddWithValue("@relname", vtable)
                    Dim drr As New DataTable
                    da.Fill(drr)
                    For Each row As DataRow In drr.Rows
                        listField.Add(row(0).ToString)
                    Next
                End Using
            Catch ex As Exception
                listField.Clear()
            End Try

        End Using
        Return listField
    End Function

    ''' <summary>
    ''' Returns table names in alphabetical order from pg_tables across all schemas, so a name
    ''' present in two schemas appears twice.
    ''' </summary>
    Public Shared Function GetTableList() As List(Of String)
        Dim listTable As New List(Of String)
        Dim cnst As String
        Dim sql As String

        cnst = My.Settings.CnSt
        Using cn As New NpgsqlConnection(cnst)
            ' The case-sensitive LIKE filters drop the pg_catalog tables and the
            ' information_schema sql_ tables, and also any user table whose name begins with pg or
            ' sql.
            sql = "SELECT * FROM pg_tables WHERE NOT tablename LIKE 'pg%' AND NOT tablename LIKE 'sql%' ORDER BY tablename"
            Using da As New NpgsqlDataAdapter(sql, cn)
                Dim drr As New DataTable
                da.Fill(drr)
                For Each row As DataRow In drr.Rows
                    listTable.Add(row("tablename").ToString)
                Next
            End Using
        End Using
        Return listTable
    End Function

    ''' <summary>
    ''' Removes AccessOP.mdb from the startup folder if it is present; a failed delete, such as on a
    ''' locked file, is ignored.
    ''' </summary>
    Public Shared Sub DeleteAccessOP()
        If File.Exists(AccessOP) Then
            Try
                File.Delete(AccessOP)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Overwrites %APPDATA%\postgresql\pgpass.conf with the single line host:port:*:user:password,
    ''' whose * matches any database. The postgresql folder must already exist, because StreamWriter
    ''' does not create folders.
    ''' </summary>
    Public Shared Sub CreatePgPass(vhost As String, vport As String, vuser As String, vpw As String)
        Dim dstFilefp As String
        Dim data As String
        Dim sw As StreamWriter
        dstFilefp = ROAM_FLD & "postgresql\pgpass.conf"
        data = vhost & ":" & vport & ":*:" & vuser & ":" & vpw
        ' Without a byte-order mark, which libpq would read as part of the host name.
        sw = New StreamWriter(dstFilefp, False, New UTF8Encoding(False))
        Using sw
            sw.Write(data)
            sw.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Unlike DeleteAccessOP, a failed delete here is not caught.
    ''' </summary>
    Public Shared Sub DeletePgPass()
        Dim dstFilefp As String
        dstFilefp = ROAM_FLD & "postgresql\pgpass.conf"
        If File.Exists(dstFilefp) Then
            File.Delete(dstFilefp)
        End If
    End Sub

    ''' <summary>
    ''' Names are lower case because GetDbList compares lowered names against them.
    ''' </summary>
    Private Shared Function GetBaseList() As List(Of String)
        Dim vlist As New List(Of String)
        vlist.Add("postgres")
        vlist.Add("template0")
        vlist.Add("template1")
        Return vlist
    End Function

    ''' <summary>
    ''' Ends the folder with the system's separator ("\" on Windows). An empty string becomes the
    ''' separator alone.
    ''' </summary>
    Public Shared Function AdjustDir(vdir As String) As String
        Dim vRtn As String
        vRtn = vdir
        If vRtn.EndsWith(Path.DirectorySeparatorChar) = False Then
            vRtn = vRtn & Path.DirectorySeparatorChar
        End If
        Return vRtn
    End Function

    ''' <summary>
    ''' Wraps the text in single quotes, so abc becomes 'abc'.
    ''' </summary>
    Public Shared Function Apo(vitem As String) As String
        Dim vRtn As String
        vRtn = "'" & vitem & "'"
        Return vRtn
    End Function

    ''' <summary>
    ''' Moves the file onto its own path and returns True only when File.Move raised nothing; a
    ''' missing file or any other exception gives False.
    ''' </summary>
    Public Shared Function CanFileMove(vfilefp As String) As Boolean
        Dim vRtn As Boolean = True
        Try
            File.Move(vfilefp, vfilefp)
        Catch ex As Exception
            vRtn = False
        End Try
        Return vRtn
    End Function

    ''' <summary>
    ''' Returns the index of the first row whose vfield cell reads as vdata, or -1. When nothing
    ''' matches, the loop runs out with i equal to Rows.Count, which is the -1 case; an empty grid
    ''' gives i = 0 = Count and so also -1.
    ''' </summary>
    Public Shared Function GridRowIndex(vdgv As DataGridView, vfield As String, vdata As String) As Integer
        With vdgv
            Dim i As Integer
            For i = 0 To .Rows.Count - 1
                If .Rows(i).Cells(vfield).Value.ToString = vdata Then Exit For
            Next
            If i = .Rows.Count Then
                Return -1
            Else
                Return i
            End If
        End With
    End Function

    ''' <summary>
    ''' True only for one or more ASCII digits; an empty string, a sign, a point or a space gives
    ''' False.
    ''' </summary>
    Public Shared Function IsDigit(vnum As String) As Boolean
        If Text.RegularExpressions.Regex.IsMatch(vnum, "^[0-9]+$") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks form only: after trimming, an optional + or - followed by digits. For example, " -42
    ''' " passes while a lone "+" fails, and digit strings of any length pass.
    ''' </summary>
    Public Shared Function IsInteger(vdata As String) As Boolean
        Dim vRtn As String
        vRtn = vdata.Trim
        If vRtn.Length = 0 Then Return False
        If vRtn.Substring(0, 1) = "-" Or vRtn.Substring(0, 1) = "+" Then
            If vRtn.Length = 1 Then Return False
            vRtn = vRtn.Substring(1)
        End If
        Return IsDigit(vRtn)
    End Function

    Public Shared Function MsgCanceled(vmsg As String) As Boolean
        Dim vRtn As DialogResult
        vRtn = MessageBox.Show(vmsg, MSG_TTL, BTN_OKCANCEL, ICON_QTN)
        If vRtn = DialogResult.Cancel Then Return True
        Return False
    End Function

    ''' <summary>
    ''' When vDefCancel is True, Cancel (the second button) is the default, so pressing Enter
    ''' cancels; otherwise OK is the default.
    ''' </summary>
    Public Shared Function MsgCanceled(vmsg As String, vDefCancel As Boolean) As Boolean
        Dim vRtn As DialogResult
        If vDefCancel = True Then
            vRtn = MessageBox.Show(vmsg, MSG_TTL, BTN_OKCANCEL, ICON_QTN,
                DEFBTN2)
            If vRtn = DialogResult.Cancel Then Return True
            Return False
        End If
        vRtn = MessageBox.Show(vmsg, MSG_TTL, BTN_OKCANCEL, ICON_QTN,
            DEFBTN1)
        If vRtn = DialogResult.Cancel Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Nothing and DBNull.Value become an empty string; anything else becomes its ToString text.
    ''' </summary>
    Public Shared Function NullCheck(item As Object) As String
        Dim vRtn As String = String.Empty
        If Not (item Is Nothing) AndAlso Not (item Is DBNull.Value) Then
            vRtn = item.ToString
        End If
        Return vRtn
    End Function

    ''' <summary>
    ''' vnum must be all digits and vdigit must be 2 to 9, or a message is shown and "Err" is
    ''' returned. Leading zeros are first dropped through Decimal, so "0042" with 5 becomes "42" and
    ''' then "00042". A longer value, such as "123456" with 3, comes back unpadded.
    ''' </summary>
    Public Shared Function PadLeft0(vnum As String,
        vdigit As Integer) As String
        Dim iLen As Integer
        Dim i As Integer
        Dim vRtn As String

        If IsDigit(vnum) = False Then
            MessageBox.Show("プログラムミス：" & vbCrLf &
                "gfPadLeft0関数の第1引数が、数字になっていません", "",
                BTN_OK, ICON_EXC)
            Return "Err"
        End If

        If vdigit < 2 Or 9 < vdigit Then
            ShowMsg("プログラムミス：" & vbCrLf &
                "gfPadLeft0関数の第2引数が、1以下、又は10以上になっています",
                EXC)
            Return "Err"
        End If
        vRtn = Convert.ToDecimal(vnum).ToString
        iLen = vRtn.Length
        If iLen < vdigit Then
            For i = iLen + 1 To vdigit
                vRtn = "0" & vRtn
            Next
        End If
        Return vRtn
    End Function

    ''' <summary>
    ''' Removes ASCII and full-width (U+3000) spaces anywhere in the text; tabs and other whitespace
    ''' stay.
    ''' </summary>
    Public Shared Function RemoveSpace(vitem As String) As String
        Dim vRtn As String
        vRtn = vitem.Replace(" ", "")
        vRtn = vRtn.Replace("　", "")
        Return vRtn
    End Function

    ''' <summary>
    ''' Zero or a negative count gives an empty string.
    ''' </summary>
    Public Shared Function Space(vnum As Integer) As String
        Dim vRtn As String = String.Empty
        Dim i As Integer
        If 0 < vnum Then
            For i = 0 To vnum - 1
                vRtn = vRtn & " "
            Next
        End If
        Return vRtn
    End Function

    ''' <summary>
    ''' For a KeyDown handler: Enter moves focus to the next tab stop and Shift+Enter to the
    ''' previous one, wrapping at the ends and entering nested containers. Ctrl+Enter is left alone.
    ''' </summary>
    Public Shared Sub CtrlKeyDown(vform As Form, e As KeyEventArgs)
        Dim vForward As Boolean
        If e.KeyCode = Keys.Enter AndAlso
        Not e.Control Then
            ' Only Shift alone counts as backward; Shift with Alt, for example, moves forward.
            If e.Modifiers = Keys.Shift Then
                vForward = False
            Else
                vForward = True
            End If
            ' Keeps the Enter from also being handled as a character by the focused control.
            e.SuppressKeyPress = True
            vform.SelectNextControl(vform.ActiveControl,
                vForward, True, True, True)
        End If
    End Sub

    Public Shared Sub FormDisabled(vform As Form)
        vform.Enabled = False
        vform.Cursor = Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' Reverses FormDisabled in the opposite order, restoring the cursor before enabling the form.
    ''' </summary>
    Public Shared Sub FormEnabled(vform As Form)
        vform.Cursor = Cursors.Default
        vform.Enabled = True
    End Sub

    ''' <summary>
    ''' Centres the form horizontally on the primary screen's full bounds and places it 1/3.5 of the
    ''' free height from the top. An 800x600 form on 1920x1080 gets Left 560 and Top 480 / 3.5 ≈
    ''' 137.
    ''' </summary>
    Public Shared Sub SetForm(vform As Form)
        Dim vRct As Drawing.Rectangle
        vRct = Screen.PrimaryScreen.Bounds
        vform.Left = (vRct.Width - vform.Width) \ 2
        vform.Top = Convert.ToInt32((vRct.Height - vform.Height) / 3.5)
    End Sub

    Public Shared Sub SetGridProperty(vgrid As DataGridView)
        Dim i As Integer
        With vgrid
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .ColumnHeadersHeight = 25
            .ColumnHeadersHeightSizeMode =
            DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersDefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleCenter
            .ColumnHeadersDefaultCellStyle.Font =
            New Font("ＭＳ ゴシック", 12, FontStyle.Bold)
            .DefaultCellStyle.Font =
                New Font("ＭＳ ゴシック", 12, FontStyle.Bold)
            .MultiSelect = False
            .ReadOnly = True
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Only columns present when this runs become unsortable, so call it after the columns
            ' exist.
            For i = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .TabStop = False
            ' Turning off visual styles lets the header style set above take effect.
            .EnableHeadersVisualStyles = False
        End With
    End Sub

    ''' <summary>
    ''' Appends a timestamped line with the form, method and full exception text to
    ''' ErrLog\Err_yyyyMMdd.log under the startup folder, encoded as Shift_JIS (code page 932), then
    ''' shows the same details. One file is written per day, and the ErrLog folder must already
    ''' exist.
    ''' </summary>
    Public Shared Sub ShowCatchMsg(vFName As String, vmethod As String, vex As Exception)
        Dim vTime As String
        Dim vMsg As String
        Dim vKey As String
        Dim vday As String
        Dim app As String
        Dim vSW As StreamWriter

        vday = Date.Now.ToString("yyyyMMdd")
        vKey = Date.Now.ToLongTimeString
        vMsg = vKey & ", [" & vFName & "]_[" &
            vmethod & "], " & vex.ToString
        app = Application.StartupPath
        If Not app.EndsWith("\") Then
            app = app & "\"
        End If
        vSW = New StreamWriter(app & "ErrLog\Err_" & vday & ".log", True, System.Text.Encoding.GetEncoding(ENCODE_SJIS))
        vSW.WriteLine(vMsg)
        vSW.Close()
        vMsg = "[" & vFName & "]_[" & vmethod & "]" &
            vbCrLf & vex.ToString
        MessageBox.Show(vMsg, MSG_ERROR, BTN_OK, ICON_EXC)
    End Sub

    ''' <summary>
    ''' Any mode other than INF, including EXC, shows the exclamation icon.
    ''' </summary>
    Public Shared Sub ShowMsg(vmsg As String, vmode As String)
        If vmode = INF Then
            MessageBox.Show(vmsg, MSG_TTL, BTN_OK, ICON_INF)
        Else
            MessageBox.Show(vmsg, MSG_TTL, BTN_OK, ICON_EXC)
        End If
    End Sub

End Class
