' Exports a DataTable to a new Excel workbook through the CKExcelLB.ExcelLB wrapper. Column names
' go in row 1 and each record goes in the rows below as text, while a progress dialog offers
' cancellation. After writing, the user picks a file in the SaveFileDialog and the book is saved
' there. The Finally block closes the book, releases the objects and quits Excel whether the
' export completed, was cancelled or failed.
Imports System.Windows.Forms
Imports System.IO

Public Class CEx
    Private Const MAX_COL As Integer = 256
    Private Const MAX_ROW As Integer = 65536

    Public Shared Sub ExcelSave(vform As Form, vfile As String, vdlg As SaveFileDialog, vdt As DataTable)
        Dim abort As Boolean
        Dim Books As Object
        Dim Book As Object
        Dim sheets As Object
        Dim sheet As Object
        Dim r As Object
        Dim w As Object
        Dim col As Integer
        Dim row As Integer
        Dim ccol As Integer = vdt.Columns.Count
        Dim crow As Integer = vdt.Rows.Count
        Dim errMsg As String = String.Empty
        ' With the Jet Excel 8.0 prefix selected, at most 255 columns and 65535 records pass; the
        ' header takes one row, so 65535 records fill rows 2 to 65536.
        If CC.PreCnStEx = CC.CNST_EX0 Then
            If MAX_COL <= ccol Then
                errMsg = "カラム数が Excelの限界(" & MAX_COL.ToString &
                    ")を超えています。"
                CC.ShowMsg(errMsg, CC.EXC)
                Exit Sub
            End If
            If MAX_ROW <= crow Then
                errMsg = "レコード数が Excelの限界(" & MAX_ROW.ToString &
                    ")を超えています。"
                CC.ShowMsg(errMsg, CC.EXC)
                Exit Sub
            End If
        End If
        With New CKExcelLB.ExcelLB
            .Visible = False

            Books = .Workbooks
            Book = .AddBook(Books)
            sheets = .GetSheets(Book)
            sheet = .GetSheet(sheets, 1)

            For col = 1 To ccol
                r = .GetRange(sheet, 1, col)
                .SetRange(r, vdt.Columns(col - 1).ColumnName)
                .ReleaseObject(r)
            Next

            abort = False
            Dim wdialog As New FWaitDialog
            Try
                wdialog.Text = "Excelファイルに書き込み中・・・"
                wdialog.Owner = vform
                wdialog.MainMsg = "進行状況を表示しています……"
                wdialog.SubMsg = String.Empty
                wdialog.ProgressMax = crow
                wdialog.ProgressMin = 0
                wdialog.ProgressStep = Convert.ToInt32(crow * 0.05)
                wdialog.ProgressValue = 0
                ' The owner form stays disabled while DoEvents runs, so its controls cannot start
                ' another action.
                vform.Enabled = False
                wdialog.Show()

                For row = 2 To crow + 1
                    For col = 1 To ccol
                        w = .GetRange(sheet, row, col)
                        ' The text format "@" is set before the value, so entries such as 007 are
                        ' kept as typed rather than turned into numbers.
                        .SetNumberFormatLocal(w, "@")
                        .SetRange(w, vdt.Rows(row - 2)(col - 1))
                        .ReleaseObject(w)
                    Next
                    If wdialog.IsAborting Then
                        abort = True
                        Exit For
                    End If

                    ' Sheet row r holds record r - 1.
                    wdialog.ProgressMsg = Convert.ToInt32(((row - 1) * 100) / crow).ToString & "%　（" &
                        (row - 1).ToString & " / " & crow.ToString & " 件）"
                    ' Lets the dialog repaint and register an abort request between rows.
                    Application.DoEvents()

                    ' With 100 records, floor(100 * 0.05) = 5, so a step falls on records 5, 10 …
                    ' 100. With 20 or fewer records, the bar moves only at the final PerformStep.
                    If 20 < crow AndAlso
                    (row - 1) Mod Math.Floor(crow * 0.05) = 0 Then
                        wdialog.PerformStep()
                    End If
                Next
                ' Exit Sub still runs the Finally block, so Excel is closed and released on cancel
                ' too.
                If abort = True Then
                    wdialog.Close()
                    wdialog = Nothing
                    vform.Enabled = True
                    CC.ShowMsg("Excel保存処理はキャンセルされました。", CC.INF)
                    Exit Sub
                End If

                wdialog.ProgressMsg = String.Empty
                wdialog.DisableButton()
                wdialog.PerformStep()
                Application.DoEvents()
                vform.Enabled = True
                wdialog.Close()
                wdialog = Nothing
                vform.Activate()

                vdlg.Filter = CC.FilterEx
                vdlg.Title = "保存"
                vdlg.FileName = vfile
                Dim sfolder, sfile As String
                sfolder = My.Settings.CExSaveFolder
                ' Falls back to C:\ when the remembered folder no longer exists.
                If Directory.Exists(sfolder) = False Then
                    sfolder = "C:\"
                End If
                vdlg.InitialDirectory = sfolder
                ' With alerts off, SaveAs replaces an existing file without Excel asking. The
                ' folder setting is saved before SaveAs, so it changes even if the save fails.
                .DisplayAlerts = False
                If vdlg.ShowDialog() = DialogResult.OK Then
                    sfile = vdlg.FileName
                    My.Settings.CExSaveFolder =
                        Path.GetDirectoryName(sfile)
                    My.Settings.Save()
                    Try
                        .SaveAs(Book, sfile)
                        CC.ShowMsg("保存完了", CC.INF)
                    Catch exx As Exception
                        errMsg = "保存できませんでした。" & vbCrLf & exx.Message
                        CC.ShowMsg(errMsg, CC.EXC)
                    End Try
                End If
            Catch ex As Exception
                Try
                    ' wdialog is already Nothing when the failure came after it was closed, hence
                    ' the guarded Close.
                    wdialog.Close()
                    wdialog = Nothing
                Catch ex2 As Exception

                End Try
                vform.Enabled = True
                CC.ShowMsg(ex.Message, CC.EXC)
            Finally
                ' Alerts stay off while the book closes, so no save prompt appears; objects are
                ' then released from the sheet outward before Quit.
                .DisplayAlerts = False
                .ReleaseObject(sheet)
                .CloseBook(Book)
                .ReleaseObject(sheets)
                .ReleaseObject(Book)
                .ReleaseObject(Books)
                .DisplayAlerts = True
                .Quit()
                .Dispose()
            End Try
        End With
    End Sub

End Class
