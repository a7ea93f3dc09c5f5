' Reads log files from a chosen folder and lists the matching lines in a sortable ListView.
' Button1 scans the folder twice: first to count candidate files for the progress bar, then to
' read each file and add rows. Each row holds the line, its file name and a date built from that
' name. Column clicks switch the sort column or reverse the order, and Button2 empties the list.
' LoadCfgFile builds connection and path fields from a seven-line config file.
Imports System.IO
Public Class Form1
    ''' <summary>
    ''' -1 means no column has been sorted yet, so the first click on any column starts ascending.
    ''' </summary>
    Dim sortColumn As Integer = -1

    Public ConStr As String
    Public dbase As String
    Public inputpath As String
    Public outputpath As String

    Sub LoadCfgFile()
        Dim svr, dba, psi, upw, uid As String

        ' config.cfg is resolved against the current directory; if it cannot be opened, a message
        ' is shown and all fields keep their earlier values.
        Try
            FileOpen(1, "config.cfg", OpenMode.Input)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' The lines are read in a fixed order (server, database, persist-security flag, user ID,
        ' password, input path, output path), so the file must keep that order. Finally releases
        ' file number 1 even when a read fails.
        Try
            svr = LineInput(1)
            dba = LineInput(1)
            psi = LineInput(1)
            uid = LineInput(1)
            upw = LineInput(1)
            inputpath = LineInput(1)
            outputpath = LineInput(1)
        Finally
            FileClose(1)
        End Try
        ConStr = "Data Source=" + Trim(svr) + ";Initial Catalog=" + Trim(dba) + ";Persist Security Info=" + Trim(psi) + ";User ID=" + Trim(uid) + ";Password=" + Trim(upw)
        ' Unlike ConStr, this string uses the untrimmed server and database values.
        dbase = "SRV=" + svr + " DB=" + dba
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim di As New IO.DirectoryInfo(txtLogPath.Text + "\")
        Dim diar1 As IO.FileInfo() = di.GetFiles()
        Dim dra As IO.FileInfo
        Dim line As String = ""
        Dim filecount As Integer = 0
        For Each dra In diar1
            If IsNumeric(Mid(dra.Name, 1, 1)) Then
                If UCase(Mid(dra.Name, Len(dra.Name) - 2, 3)) = "LOG" Then
                    filecount = filecount + 1
                End If
            End If
        Next
        ' The first pass only counts files, so the progress bar's Maximum is known before reading
        ' starts; the counter is then reused as the bar's position.
        ToolStripProgressBar1.Maximum = filecount
        filecount = 0
        For Each dra In diar1
            If IsNumeric(Mid(dra.Name, 1, 1)) Then
                If UCase(Mid(dra.Name, Len(dra.Name) - 2, 3)) = "LOG" Then
                    Dim sr As New StreamReader(di.FullName + dra.Name)
                    Do While sr.Peek() >= 0
                        line = sr.ReadLine()

                        ' The four filters are independent, but their prefixes differ, so each
                        ' line is added at most once. Rows are appended to what is already listed.
                        If cbxLogons.Checked = True Then
                            If Mid(line, 1, 2) = "++" Then
                                Dim lvi As New ListViewItem
                                lvi.Text = line
                                lvi.SubItems.Add(dra.Name)
                                lvi.SubItems.Add(ReturnDateFromFileName(dra.Name))
                                ListView1.Items.Add(lvi)
                            End If
                        End If
                        If cbxDownloads.Checked = True Then
                            If Mid(line, 1, 2) = "D-" Then
                                Dim lvi As New ListViewItem
                                lvi.Text = line
                                lvi.SubItems.Add(dra.Name)
                                lvi.SubItems.Add(ReturnDateFromFileName(dra.Name))
                                ListView1.Items.Add(lvi)
                            End If

                        End If
                        If cbxUploads.Checked = True Then
                            If Mid(line, 1, 2) = "U+" Then
                                Dim lvi As New ListViewItem
                                lvi.Text = line
                                lvi.SubItems.Add(dra.Name)
                                lvi.SubItems.Add(ReturnDateFromFileName(dra.Name))
                                ListView1.Items.Add(lvi)
                            End If

                        End If
                        If cbxXtrn.Checked = True Then
                            If Mid(line, 1, 2) = "X-" Then
                                Dim lvi As New ListViewItem
                                lvi.Text = line
                                lvi.SubItems.Add(dra.Name)
                                lvi.SubItems.Add(ReturnDateFromFileName(dra.Name))
                                ListView1.Items.Add(lvi)
                            End If
                        End If
                    Loop
                    sr.Dispose()
                    filecount = filecount + 1
                    ToolStripProgressBar1.Value = filecount

                End If
            End If
        Next
        ' The bar is reset once every file has been read.
        ToolStripProgressBar1.Value = 0
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Determine if clicked column is already the column that is 
        ' being sorted. 
        If (e.Column <> sortColumn) Then
            ' Set the sort column to the new column. 
            sortColumn = e.Column
            ' Set the sort order to ascending by default. 
            ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            ' Determine what the last sort order was and change it. 
            If (ListView1.Sorting = Windows.Forms.SortOrder.Ascending) Then
                ListView1.Sorting = Windows.Forms.SortOrder.Descending
            Else
                ListView1.Sorting = Windows.Forms.SortOrder.Ascending
            End If
        End If
        ' Call the sort method to manually sort. 
        ListView1.Sort()
        ' Set the ListViewItemSorter property to a new ListViewItemComparer 
        ' object. Setting this property immediately sorts the 
        ' ListView using the ListViewItemComparer object.
        ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column, ListView1.Sorting)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' This is the only place the accumulated rows are removed.
        ListView1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Character positions become a date string, e.g. "031524.log" gives
    ''' "20"+"24"+"-"+"03"+"-"+"15" = "2024-03-15", which sorts correctly as plain text.
    ''' </summary>
    Function ReturnDateFromFileName(ByVal fname As String)
        Return "20" + Mid(fname, 5, 2) + "-" + Mid(fname, 1, 2) + "-" + Mid(fname, 3, 2)
    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowser.Click
        FolderBrowserDialog1.SelectedPath = txtLogPath.Text
        ' The dialog result is not checked; on Cancel SelectedPath still holds the value set just
        ' above, so the text box stays the same.
        FolderBrowserDialog1.ShowDialog()
        txtLogPath.Text = FolderBrowserDialog1.SelectedPath
    End Sub
End Class
