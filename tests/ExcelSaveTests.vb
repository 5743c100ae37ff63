Imports System.IO
Imports NPOI.SS.UserModel
Imports Xunit

''' <summary>
''' Tests saving the table shown in F111_TableView to an .xls file. Each test reaches the view the
''' same way: ReadTests.OpenRead creates the data and opens F110_TableRead, then btnRead is clicked
''' with an OnForm answer that acts on the view.
''' </summary>
Public Class ExcelSaveTests

    <Fact>
    Public Sub SavesTheShownTableAsAnExcelFile()
        OnUi(Sub()
                 Dim folder As String = NewFolder()
                 Dim file As String = Path.Combine(folder, "goods.xls")
                 ' The second row's NULL code checks how an empty value is written to a cell.
                 Dim form As F110_TableRead = ReadTests.OpenRead("CREATE TABLE goods (code varchar(5), qty integer); INSERT INTO goods VALUES ('007', 3), (NULL, 12)")
                 form.txtSQL.Text = "SELECT * FROM goods ORDER BY qty"
                 Dim messages As New List(Of String)
                 ' The act runs through BeginInvoke while the read's click is still under way. The
                 ' inner Click pushes its own scope, so until it returns only its answers are
                 ' handed out. Its message texts reach this test through the captured messages
                 ' variable.
                 Click(form.btnRead, OnForm(Of F111_TableView)(Function(v) v.Text = "テーブル表示・保存",
                                                               Sub(v)
                                                                   ' The file name goes to the save dialog; the message
                                                                   ' box that follows gets OK by default.
                                                                   messages = Click(v.btnSave, file)
                                                                   v.Close()
                                                               End Sub))
                 Assert.Equal({"保存完了"}, messages)
                 ' The setting keeps the folder of the chosen file, not the file name.
                 Assert.Equal(folder, TelnoTor.My.Settings.CExSaveFolder)
                 Using fs As New FileStream(file, FileMode.Open, FileAccess.Read)
                     Dim sheet As ISheet = WorkbookFactory.Create(fs).GetSheetAt(0)
                     ' Three rows of two cells each are read as text. A missing cell gives Nothing
                     ' through ?., which joins as empty, so the NULL code row reads "|12".
                     Dim cells = Enumerable.Range(0, 3).Select(Function(r) String.Join("|", Enumerable.Range(0, 2).Select(Function(c) sheet.GetRow(r).GetCell(c)?.StringCellValue)))
                     Assert.Equal({"code|qty", "007|3", "|12"}, cells)
                     ' "@" is Excel's text format, which keeps the leading zeros of '007' in the
                     ' code column.
                     Assert.Equal("@", sheet.GetRow(1).GetCell(0).CellStyle.GetDataFormatString())
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub RefusesMoreColumnsThanAnXlsSheetHolds()
        OnUi(Sub()
                 ' Builds the list "c1 integer, c2 integer, …, c256 integer"; the one row sets c1
                 ' = 1 and leaves the rest NULL.
                 Dim columns As String = String.Join(", ", Enumerable.Range(1, 256).Select(Function(i) "c" & i & " integer"))
                 Dim form As F110_TableRead = ReadTests.OpenRead("CREATE TABLE wide (" & columns & "); INSERT INTO wide (c1) VALUES (1)")
                 Dim messages As New List(Of String)
                 Click(form.btnRead, OnForm(Of F111_TableView)(Function(v) v.Text = "テーブル表示・保存",
                                                               Sub(v)
                                                                   ' No answers are given, so the refusal's message box
                                                                   ' is closed with OK and recorded.
                                                                   messages = Click(v.btnSave)
                                                                   v.Close()
                                                               End Sub))
                 Assert.Equal({"カラム数が Excelの限界(256)を超えています。"}, messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub ASaveCanBeCancelledFromTheDialog()
        OnUi(Sub()
                 ' The 1,500 rows give the save enough work for FWaitDialog to be shown while it
                 ' runs.
                 Dim form As F110_TableRead = ReadTests.OpenRead("CREATE TABLE goods AS SELECT g AS id FROM generate_series(1, 1500) g")
                 Dim messages As New List(Of String)
                 Click(form.btnRead, OnForm(Of F111_TableView)(Function(v) v.Text = "テーブル表示・保存",
                                                               Sub(v)
                                                                   ' The wait dialog's cancel button is clicked as soon
                                                                   ' as the dialog is visible. The only message
                                                                   ' expected afterwards is the cancellation notice.
                                                                   messages = Click(v.btnSave, OnForm(Of FWaitDialog)(Function(w) w.Visible, Sub(w) w.btnCancel.PerformClick()))
                                                                   v.Close()
                                                               End Sub))
                 Assert.Equal({"Excel保存処理はキャンセルされました。"}, messages)
             End Sub)
    End Sub

End Class
