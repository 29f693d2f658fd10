' Keeps two numeric series in a fixed-size circular buffer and draws them into a new bitmap, over
' dotted grid lines and two dotted alarm lines. EntryData writes one sample pair per call at
' mEntryIndex and wraps back to slot 0 after MAX_DATA_COUNT entries. DrawGraph draws the scale,
' then the alarms, then each series, so later layers land on top. Every vertical position uses the
' same mapping: the value minus ScaleYMin, scaled by Height over the span ScaleYMax minus
' ScaleYMin, measured up from the bottom edge. The private PictureBox only supplies the bitmap's
' width and height.
Imports System.Text

''' <summary>
''' データ表示エリアクラス
''' </summary>
''' <remarks></remarks>
Public Class clsGraphic
    '設定ファイルのタイトルと拡張子
    Private Const FILETITLE_SETTINGS As String = "DrawSettings"
    Private Const FILEEXT_SETTINGS As String = ".dat"

    ''' <summary>
    ''' Code page 932 selects the Shift_JIS encoding.
    ''' </summary>
    Private Const ENCODE_SHIFTJIS As Integer = 932

    'データファイルの場所
    Private mMainPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private mSubPath As String = frmMain.SubFilePath

    Private mEncoding As Encoding = Encoding.GetEncoding(ENCODE_SHIFTJIS)

    'システム番号
    Private mMyIndex As Integer

    'クラス名（呼び出す側からセット）
    Private mMyName As String = ""

    '対応するグラフページ
    Private mGraphArea As PictureBox

    '描画制限
    Private mYScaleHigh As Double
    ''' <summary>
    ''' ScaleYMin maps to the bottom row of the bitmap and ScaleYMax to the top; samples outside
    ''' this range get coordinates beyond the bitmap edges.
    ''' </summary>
    Private mYScaleLow As Double

    'データ表示数
    Private Const MAX_DATA_COUNT As Integer = 10000

    ''' <summary>
    ''' Multiplies both the numerator and the denominator of the Y mapping, so it cancels out:
    ''' Height 200, span 2000 and value 500 give 200 - CInt(200*50000/200000) = 150.
    ''' </summary>
    Private Const CALC_RATE As Integer = 100

    '表示No1のデータ格納変数
    Private mDrawData1(MAX_DATA_COUNT) As Double
    ''' <summary>
    ''' Each index holds one sample of each series. The arrays have 10001 slots because of the upper
    ''' bound MAX_DATA_COUNT, but EntryData and DrawData only address 0 to 9999.
    ''' </summary>
    Private mDrawData2(MAX_DATA_COUNT) As Double
    ''' <summary>
    ''' Holds the time string passed with each sample. ClearData does not reset it, so old strings
    ''' stay until they are overwritten.
    ''' </summary>
    Private mDrawTimeN(MAX_DATA_COUNT) As String

    'データ格納時のインデックス
    Private mEntryIndex As Integer = 0
    ' True once the write index has wrapped, so the whole buffer holds entries.
    Private mWrapped As Boolean = False

    'アラームコンパレータ
    Private mComparator1 As Double
    ''' <summary>
    ''' Both default to 0, which with the initial scale puts both alarm lines on the bottom edge
    ''' until they are set.
    ''' </summary>
    Private mComparator2 As Double

    ''' <summary>
    ''' Initial vertical range of 0 to 2000, used until ScaleYMax and ScaleYMin are set.
    ''' </summary>
    Private Const INIT_YSCALE_H As Double = 2000.0
    Private Const INIT_YSCALE_L As Double = 0.0

    ''' <summary>
    ''' Y軸最大値プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ScaleYMax As Double
        Get
            Return mYScaleHigh
        End Get
        Set(ByVal value As Double)
            ' No check against ScaleYMin. An equal pair makes the drawing code fall back to a span
            ' of YSCALE_MAX, and a reversed pair gives a negative span that flips the plot upside
            ' down.
            mYScaleHigh = value
        End Set
    End Property

    ''' <summary>
    ''' Y軸最小値プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ScaleYMin As Double
        Get
            Return mYScaleLow
        End Get
        Set(ByVal value As Double)
            mYScaleLow = value
        End Set
    End Property

    ''' <summary>
    ''' Used as the span when ScaleYMax equals ScaleYMin, which avoids a division by zero. For
    ''' example, both set to 500 draw as if the span were 100000.
    ''' </summary>
    Const YSCALE_MAX As Double = 100000.0

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_picHeight">対応するPictureBoxのHeight</param>
    ''' <param name="_picWidth">対応するPictureBoxのWidth</param>
    ''' <param name="_index">システム番号</param>
    ''' <param name="_name">クラス名</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _picHeight As Integer, ByVal _picWidth As Integer, ByVal _index As Integer, Optional ByVal _name As String = "")

        mYScaleHigh = INIT_YSCALE_H
        mYScaleLow = INIT_YSCALE_L
        '対応するグラフページをセット
        mGraphArea = New PictureBox
        ' Only the width and height matter, because DrawGraph sizes its bitmap and every
        ' coordinate from them.
        mGraphArea.Height = _picHeight
        mGraphArea.Width = _picWidth
        mMyIndex = _index
        mMyName = _name
    End Sub

    ''' <summary>
    ''' データ格納メソッド
    ''' </summary>
    ''' <param name="_data1">データ</param>
    ''' <param name="_time">測定時間</param>
    ''' <remarks></remarks>
    Public Sub EntryData(ByVal _data1 As String, ByVal _data2 As String, Optional ByVal _time As String = "")
        Try
            ' mEntryIndex always points at the next slot to write. After the 10000th entry it
            ' stays at 10000 until the next call resets it to 0 and marks the buffer as wrapped;
            ' DrawData's full-buffer branch handles an index of 10000.
            If MAX_DATA_COUNT <= mEntryIndex Then
                mEntryIndex = 0
                mWrapped = True
            End If

            ' Non-numeric or empty input stores 0, so a missing reading plots as a drop to zero
            ' rather than a gap.
            If IsNumeric(_data1) Then
                mDrawData1(mEntryIndex) = CDbl(_data1)
            Else
                mDrawData1(mEntryIndex) = 0
            End If

            If IsNumeric(_data2) Then
                mDrawData2(mEntryIndex) = CDbl(_data2)
            Else
                mDrawData2(mEntryIndex) = 0
            End If

            ' The time shares the index of its samples, so all three arrays stay aligned.
            mDrawTimeN(mEntryIndex) = _time

            mEntryIndex += 1

        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsGraphic.EntryData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' データをビットマップ描画メソッド
    ''' </summary>
    ''' <returns>描画ビットマップ</returns>
    ''' <remarks></remarks>
    Public Function DrawGraph() As Bitmap
        Dim viewGraph As Bitmap

        ' A new bitmap is made on every call and is not disposed here, so the caller owns the
        ' returned image.
        viewGraph = New Bitmap(mGraphArea.Width, mGraphArea.Height)
        Dim g As Graphics = Graphics.FromImage(viewGraph)

        Try
            DrawScale(g)
            ' The drawing order sets the layering: grid first, then alarm lines, then the two
            ' series, with the second series painted over the first where they cross.
            DrawAlarm(g, Color.Red, Brushes.Red)
            'データ数とピクチャの幅で必要な場合にはデータ切捨て
            DrawData(g, Color.DarkOrange, Brushes.DarkOrange, mDrawData1)
            DrawData(g, Color.DarkGreen, Brushes.DarkGreen, mDrawData2)
        Finally
            'グラフィック解放
            g.Dispose()
        End Try

        Return viewGraph
    End Function

    ''' <summary>
    ''' データをグラフィック描画	メソッド
    ''' </summary>
    ''' <param name="_g">Graphics体</param>
    ''' <remarks></remarks>
    Private Sub DrawData(ByVal _g As Graphics, ByVal _color As Color, ByVal _brush As Brush, ByVal _data As Double())
        Dim d1, d2 As Double
        Dim py1, py2 As Integer

        Dim MyPen As New Pen(_color, 1)
        Dim MyFont As New Font("MS Gothic", 8)

        Dim points As Integer
        Dim index2 As Integer
        Dim itmp As Integer
        Dim Index As Integer

        Try
            Dim bottom As Double
            bottom = mYScaleHigh - mYScaleLow
            ' Example: the scale 0 to 2000 gives a span of 2000, which becomes 200000 after
            ' scaling by CALC_RATE, the denominator used for every point below.
            If bottom = 0 Then bottom = YSCALE_MAX
            bottom = bottom * CALC_RATE

            ' With fewer entries than pixels, draw from slot 0. Otherwise draw only the newest
            ' Width entries, one per pixel. Example: Width 300 and 1000 entries give itmp 700, and
            ' 299 segments join entries 700 to 999. After a wrap the newest entries run on from the
            ' end of the buffer: index 5 gives itmp 9705.
            If mEntryIndex < mGraphArea.Width AndAlso Not mWrapped Then
                itmp = 0
                ' The loop draws points + 1 segments, so mEntryIndex entries give mEntryIndex - 1
                ' segments. With zero or one entries the upper bound is negative and no segment is
                ' drawn.
                points = mEntryIndex - 2
            Else
                itmp = mEntryIndex - mGraphArea.Width
                If itmp < 0 Then itmp += MAX_DATA_COUNT
                ' Width - 1 segments run from x = 0 to x = Width - 1, one pixel per entry.
                points = mGraphArea.Width - 2
            End If

            For Index = 0 To points
                index2 = itmp + Index
                ' Folds the index back into the circular buffer. For example, start 9705 plus 295
                ' gives 10000, which wraps to slot 0.
                If MAX_DATA_COUNT <= index2 Then index2 -= MAX_DATA_COUNT
                d1 = _data(index2) - mYScaleLow

                index2 += 1
                If MAX_DATA_COUNT <= index2 Then index2 -= MAX_DATA_COUNT
                d2 = _data(index2) - mYScaleLow

                ' Worked example: Height 200, ScaleYMin 0, span 2000 and a sample of 500 give py =
                ' 200 - CInt(200*50000/200000) = 150, a quarter of the way up. CInt rounds to the
                ' nearest integer.
                py1 = mGraphArea.Height - CInt(mGraphArea.Height * (d1 * CALC_RATE) / bottom)
                py2 = mGraphArea.Height - CInt(mGraphArea.Height * (d2 * CALC_RATE) / bottom)

                ' X coordinates are the loop position, so the oldest drawn entry sits at the left
                ' edge and the newest at the right.
                _g.DrawLine(MyPen, Index, py1, Index + 1, py2)
            Next

            ' After the loop, Index is one past points, which is the x of the last point drawn. It
            ' is pulled back to Width - 45 so the label stays inside the bitmap.
            If mGraphArea.Width - 45 < Index Then Index = mGraphArea.Width - 45

            ' index2 ends on the newest entry, so the label shows that value right-aligned in 7
            ' characters, 10 pixels above py1.
            _g.DrawString(String.Format("{0, 7}", _data(index2)), MyFont, _brush, Index, py1 - 10)

        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsGraphic.DrawData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MyFont.Dispose()
            MyPen.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' アラーム表示メソッド
    ''' </summary>
    ''' <param name="_g">描画オブジェクト</param>
    ''' <remarks></remarks>
    Public Sub DrawAlarm(ByRef _g As Graphics, ByVal _color As Color, ByVal _brush As Brush)
        Dim MyPen As New Pen(_color, 1)
        MyPen.DashStyle = Drawing2D.DashStyle.Dot
        Dim MyFont As New Font("MS Gothic", 8)

        Try
            Dim bottom As Double
            bottom = mYScaleHigh - mYScaleLow
            If bottom = 0 Then bottom = YSCALE_MAX
            ' The same span rule as in DrawData, so the alarm lines share the data's vertical
            ' mapping.
            bottom = bottom * CALC_RATE

            ' The value relative to ScaleYMin sets the line's height, while the raw comparator
            ' value is printed as its label.
            DrawLine(_g, MyPen, _brush, MyFont, bottom, mComparator1 - mYScaleLow, mComparator1)
            DrawLine(_g, MyPen, _brush, MyFont, bottom, mComparator2 - mYScaleLow, mComparator2)

        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsGraphic.DrawAlarm", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MyFont.Dispose()
            MyPen.Dispose()
        End Try

    End Sub

    Private Sub DrawLine(ByRef _g As Graphics, ByVal _pen As Pen, ByVal _brush As Brush, ByVal _font As Font, _
                                        ByVal _scale As Double, ByVal _data As Double, ByVal _mark As Double)
        Dim py As Integer

        ' _scale arrives already multiplied by CALC_RATE, matching the formula DrawData uses for
        ' its points.
        py = mGraphArea.Height - CInt(mGraphArea.Height * (_data * CALC_RATE) / _scale)

        _g.DrawLine(_pen, 0, py, mGraphArea.Width, py)
        ' The label is placed 45 pixels in from the right edge and 10 pixels above the line, the
        ' same spot DrawData clamps its own label to.
        _g.DrawString(String.Format("{0, 7}", _mark), _font, _brush, mGraphArea.Width - 45, py - 10)

    End Sub

    ''' <summary>
    ''' スケール線表示メソッド
    ''' </summary>
    ''' <param name="_g">描画オブジェクト</param>
    ''' <remarks></remarks>
    Public Sub DrawScale(ByRef _g As Graphics)
        Dim MyPen As New Pen(Color.Gray, 1)
        MyPen.DashStyle = Drawing2D.DashStyle.Dot
        Dim MyFont As New Font("MS Gothic", 8)

        Try
            Dim bottom As Double

            bottom = mYScaleHigh - mYScaleLow
            If bottom = 0 Then bottom = YSCALE_MAX

            Dim mark, offsetMark, BkMark As Double

            mark = bottom * CALC_RATE
            ' Grid lines are placed at quarters of the span. With 0 to 2000 they fall at 500, 1000
            ' and 1500, each labelled with ScaleYMin plus its offset.
            offsetMark = bottom / 4
            BkMark = offsetMark

            Do
                DrawLine(_g, MyPen, Brushes.Gray, MyFont, mark, offsetMark, mYScaleLow + offsetMark)
                offsetMark += BkMark
            Loop While offsetMark < bottom

        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsGraphic.DrawAlarm", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            MyFont.Dispose()
            MyPen.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' データ消去
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearData()
        Array.Clear(mDrawData1, 0, mDrawData1.Length)
        Array.Clear(mDrawData2, 0, mDrawData2.Length)
        ' Resetting the index and the wrap flag sends the next DrawData down the partial-buffer
        ' branch, which draws nothing until two new entries exist.
        mEntryIndex = 0
        mWrapped = False
    End Sub

    ''' <summary>
    ''' A new value only appears on screen at the next DrawGraph.
    ''' </summary>
    Public Property Comparator1 As Double
        Get
            Return mComparator1
        End Get
        Set(ByVal value As Double)
            mComparator1 = value
        End Set
    End Property

    Public Property Comparator2 As Double
        Get
            Return mComparator2
        End Get
        Set(ByVal value As Double)
            mComparator2 = value
        End Set
    End Property

End Class
