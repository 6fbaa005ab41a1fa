Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.IO

Public Module basDataGridView

    '
    ' =============================================================================
    ' 機能      : グリッドで指定列の列番号を取得する処理
    '
    ' 返り値    : 列番号、-1-該当なし
    ' 機能説明  :
    ' 備考      :
    '
    '
    Function Get_Columns_Number(ByVal objDgv As DataGridView, ByVal strWData As String) As Integer
        ' Returns the index of the first column whose header text equals strWData exactly, or -1
        ' when none matches; later duplicates are ignored.
        Dim r As Integer = -1
        Dim i As Integer
        With objDgv
            For i = 0 To .Columns.Count - 1
                If .Columns(i).HeaderText = strWData Then
                    r = i
                    Exit For
                End If
            Next
        End With


        Return r

    End Function

    '
    ' =============================================================================
    ' 機能      : データグリッドの列順序、列幅を記録する為の構造体
    '             
    ' 返り値    : なし
    ' 機能説明  : 
    '
    '             
    ' 備考      : 
    '
    '
    Public Class ColWidths
        ''' <summary>
        ''' Each array is indexed by the column's position in Columns, so entry j holds the width
        ''' and on-screen position of column j; SaveColInfo and SetColInfo rely on this pairing.
        ''' </summary>
        Public Widths() As Integer
        Public DisplayIndex() As Integer
    End Class

    '
    ' =============================================================================
    ' 機能      : データグリッドビューの行から１行分のデータを取得してカンマ区切り形式にする
    '
    ' 返り値    : カンマ区切りの１行分のデータ
    ' 機能説明  : 
    '             
    ' 備考      : 
    '
    Function Set_Line_Data(ByVal objDgv As DataGridView, ByVal intwY As Integer) As String
        ' 
        Dim cntGrid As Integer
        Dim intwX As Integer
        Dim strRec As String = ""

        With objDgv
            cntGrid = .Columns.Count
            ' Values are joined in Columns order, not display order, and without quoting, e.g.
            ' cells "A", empty and "x" give "A,,x".
            For intwX = 0 To cntGrid - 1
                If intwX = 0 Then
                    strRec = .Rows(intwY).Cells(intwX).Value
                Else
                    strRec = strRec & "," & .Rows(intwY).Cells(intwX).Value
                End If
            Next
        End With

        Return strRec

    End Function


    '
    ' =============================================================================
    ' 機能      : データグリッドの列順序、列幅を復元する処理
    '
    ' 返り値    : 0-正常、-1-異常
    ' 機能説明  : 記録したデータグリッドの列順序、列幅を復元する処理
    '
    ' 備考      : 
    '
    '
    Function SetColInfo(ByVal objDgv As DataGridView) As Integer
        Dim j As Integer
        Dim sr As StreamReader = Nothing
        Dim fname As String

        ' 列幅の復元
        SetColInfo = 0

        Try

            ' The file is named from the app folder, assembly name, parent control name and grid
            ' name, e.g. App_frmMain_dgvList.xml, and must match the name SaveColInfo builds.
            fname = Get_AppPath2() & "\" & My.Application.Info.AssemblyName & "_" & objDgv.Parent.Name & "_" & objDgv.Name & ".xml"
            If (Not System.IO.File.Exists(fname)) Then
                ' With no saved file the grid keeps its current layout and 0 is returned.
                Exit Function
            End If

            sr = New StreamReader(fname, System.Text.Encoding.Default)

            ' XmlSerializerオブジェクトの作成
            Dim serializer As New XmlSerializer(GetType(ColWidths))
            ' 読み込むファイルを開く
            Dim ColInfo As New ColWidths
            ColInfo = serializer.Deserialize(sr)

            ' グリッドの列幅を設定する
            For j = 0 To objDgv.Columns.Count - 1
                ' If the saved arrays are shorter than the current column count, the index error
                ' is caught and -1 is returned, with the earlier columns already changed.
                objDgv.Columns(j).Width = ColInfo.Widths(j)
                objDgv.Columns(j).DisplayIndex = ColInfo.DisplayIndex(j)
            Next

            If Not (sr Is Nothing) Then
                sr.Close()
            End If

        Catch ex As Exception
            If Not (sr Is Nothing) Then
                sr.Close()
            End If
            ' Any failure, including a grid with no Parent, closes the reader if it was opened and
            ' returns -1.
            SetColInfo = -1
        End Try

        Return SetColInfo

    End Function

    '
    ' =============================================================================
    ' 機能      : データグリッドの列順序、列幅を記録する処理
    '             
    ' 返り値    : 0-正常、-1-異常
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    '
    Function SaveColInfo(ByVal objDgv As DataGridView) As Integer
        Dim intRtn As Integer = 0
        Dim j As Integer
        Dim fs As FileStream
        Dim fname As String

        SaveColInfo = 0
        Try

            ' Uses the same name pattern as SetColInfo, so a layout saved here is the one restored
            ' there.
            fname = Get_AppPath2() & "\" & My.Application.Info.AssemblyName & "_" & objDgv.Parent.Name & "_" & objDgv.Name & ".xml"

            Dim serializer As XmlSerializer

            ' シリアル化するインスタンスの作成
            Dim ColInfo As New ColWidths
            ' グリッドの列幅を読みメモリに格納
            ReDim ColInfo.Widths(objDgv.Columns.Count - 1)
            ReDim ColInfo.DisplayIndex(objDgv.Columns.Count - 1)
            For j = 0 To objDgv.Columns.Count - 1
                ColInfo.Widths(j) = objDgv.Columns(j).Width
                ColInfo.DisplayIndex(j) = objDgv.Columns(j).DisplayIndex
            Next
            ' シリアル化し、XMLファイルに保存する
            serializer = New XmlSerializer(GetType(ColWidths))
            ' FileMode.Create overwrites any earlier layout for this grid.
            fs = New FileStream(fname, FileMode.Create)
            serializer.Serialize(fs, ColInfo)
            fs.Close()

        Catch ex As Exception
            ' Errors are not reported; the caller only sees -1.
            intRtn = -1
        End Try

        Return intRtn

    End Function

End Module
