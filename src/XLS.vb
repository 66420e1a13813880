' Writes a buffer of newline-separated scan records into a new .xlsx workbook with EPPlus, on one
' worksheet named after the device serial number. Any existing file is deleted first. Each buffer
' line after the first then becomes one row under a styled header row. With config.StoreDTS set,
' each record is split at a Chr(31) separator into barcode and date-time columns; otherwise the
' whole line goes into one column. Any failure is logged, shown in a message box and reported by
' returning False.
Option Compare Binary
Option Explicit On
Option Strict On

Imports System
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Table
Imports System.Drawing

Module XLS

    Public Function Create_XLSX_File(ByVal DeviceSerialNo As String, ByVal filename As String, ByVal buf As String) As Boolean

        Try

            Dim fi As New FileInfo(filename)

            Try

                ' Deleting first makes ExcelPackage create a fresh workbook instead of opening the
                ' old one; the FileInfo is rebuilt because the old object caches Exists.
                If (fi.Exists) Then
                    fi.Delete()
                    fi = New FileInfo(filename)
                End If

            Catch ex As Exception
                Common.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name & ": " & ex.Message)
                MsgBox(ex.Message, MsgBoxStyle.Critical, System.Reflection.MethodBase.GetCurrentMethod().Name & " Error")
                Return False
            End Try

            Using xlPackage1 As ExcelPackage = New ExcelPackage(fi)

                Dim xlWorkSheet1 As ExcelWorksheet = xlPackage1.Workbook.Worksheets.Add(DeviceSerialNo)

                ' Splitting on LF and then stripping CR from each line accepts both CRLF and LF
                ' line endings.
                Dim lines() As String = buf.Split(ControlChars.Lf)

                ' Index 0 is skipped and line i goes to row i + 1, leaving row 1 for the header.
                ' Example: "X\r\nA\r\nB" writes A to row 2 and B to row 3. A trailing newline
                ' yields an empty last line, and a buffer with no LF writes no header at all.
                For i As Integer = 1 To lines.Length - 1

                    lines(i) = lines(i).Replace(ControlChars.Cr, "")
                    If Not Common.config.StoreDTS Then
                        If i = 1 Then
                            xlWorkSheet1.Cells(1, 1).Value = "Barcode"
                            With xlWorkSheet1.Row(1)
                                .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                                .Style.Fill.BackgroundColor.SetColor(Color.LightSteelBlue)
                                .Style.Font.Color.SetColor(Color.Black)
                                .Style.Border.Bottom.Style = OfficeOpenXml.Style.ExcelBorderStyle.Double
                                .Style.Border.Top.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                                .Style.Border.Left.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                                .Style.Border.Right.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin

                            End With
                            xlWorkSheet1.Column(1).Width = 50.0#

                        End If

                        xlWorkSheet1.Cells(i + 1, 1).Value = lines(i)

                    Else
                        If i = 1 Then
                            xlWorkSheet1.Cells(1, 1).Value = "Barcode"
                            xlWorkSheet1.Cells(1, 2).Value = "Scan DateTime"
                            With xlWorkSheet1.Row(1)
                                .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                                .Style.Fill.BackgroundColor.SetColor(Color.LightSteelBlue)
                                .Style.Font.Color.SetColor(Color.Black)
                                .Style.Border.Bottom.Style = OfficeOpenXml.Style.ExcelBorderStyle.Double
                                .Style.Border.Top.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                                .Style.Border.Left.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin
                                .Style.Border.Right.Style = OfficeOpenXml.Style.ExcelBorderStyle.Thin

                            End With
                            xlWorkSheet1.Column(1).Width = 50.0#
                            xlWorkSheet1.Column(2).Width = 40.0#

                        End If
                        ' A line without exactly one separator leaves its row blank, but later
                        ' rows keep their i + 1 positions.
                        Dim splitLine() As String = lines(i).Split(Chr(31))
                        If splitLine.Length = 2 Then
                            xlWorkSheet1.Cells(i + 1, 1).Value = splitLine(0)
                            xlWorkSheet1.Cells(i + 1, 2).Value = splitLine(1)

                        End If

                    End If
                Next
                With xlPackage1
                    .Workbook.Properties.Title = "Generic OPN_DL - Scanned Barcodes"
                    .Workbook.Properties.Company = "Example Vendor Co"
                    ' Save writes to the FileInfo given to the constructor; the Using block then
                    ' disposes the package.
                    .Save()
                End With
            End Using
            Return True
        Catch ex As Exception
            Common.WriteLog(System.Reflection.MethodBase.GetCurrentMethod().Name & ": " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Critical, System.Reflection.MethodBase.GetCurrentMethod().Name & " Error")
            Return False
        End Try


    End Function

End Module
