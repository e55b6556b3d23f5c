' Generates a DataTable of sample rows with six columns, filled with text built from each row's
' position, to serve as a print data source.
Imports System.Data

Public Class PrintDataSource
    Public Shared Function GetDataSource(ByVal p_DataRows As Integer) As DataTable
        '-------------------------------------------------------------------------
        'Summary:构建数据源
        'Remarks:
        '       自动生成数据源
        '       行：p_DataRows
        '       列：6
        '-------------------------------------------------------------------------
        Dim l_DataTable As New DataTable()
        Dim l_ColumnCount As Integer = 6
        Dim i, j As Integer
        '创建行
        For i = 0 To p_DataRows - 1
            l_DataTable.Rows.Add(l_DataTable.NewRow())
        Next
        '创建列
        For i = 0 To l_ColumnCount - 1
            l_DataTable.Columns.Add()
            l_DataTable.Columns(i).DefaultValue = ""
        Next
        '添加数据

        For i = 0 To p_DataRows - 1
            l_DataTable.Rows(i)(0) = (i + 1).ToString
            ' After this loop a row r (1-based) holds "r行1列" to "r行3列" in columns 0–2, "6.r" in
            ' column 3 and "r" in column 4. Columns 3 and 4 are rewritten on every pass, so only
            ' the last pass's values remain.
            For j = 0 To l_ColumnCount - 1
                l_DataTable.Rows(i)(j) = ((i + 1).ToString & "行" & (j + 1).ToString & "列")
                l_DataTable.Rows(i)(l_ColumnCount - 3) = (j + 1).ToString & "." & (i + 1).ToString
                l_DataTable.Rows(i)(l_ColumnCount - 2) = (i + 1).ToString
            Next
            Dim K As Double
            '//最后一列为前两列的值相乘结果
            K = Double.Parse(l_DataTable.Rows(i).Item(l_ColumnCount - 2).ToString, Globalization.CultureInfo.InvariantCulture) * Double.Parse(l_DataTable.Rows(i).Item((l_ColumnCount - 3)).ToString, Globalization.CultureInfo.InvariantCulture)
            l_DataTable.Rows(i)(l_ColumnCount - 1) = K.ToString
        Next

        Return l_DataTable
    End Function
End Class
