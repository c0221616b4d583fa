' Shows the measurement results for one blob found by the blob tool on the main form. It starts
' with the largest-area blob and lets the user step to its parent, child or sibling. m_intBlobNo
' holds the blob number currently shown, and the navigation, periphery and paint buttons all act
' on it. DrawOneFromBlobNo clears the overlay, redraws the execution region, writes the result
' fields to the text box, then draws the equivalent ellipse, its two axes and the blob result.
' intMaxBlobNum must be set before the form loads, because Load scans only result indices 0 to
' intMaxBlobNum - 1.
Option Strict Off
Option Explicit On

Imports FVDATASLib
Imports FVXCOMBLOBLib
Imports AxFVXCOMBLOBLib
Imports System.Drawing

Public Class frmBlobResult

    Const PI As Double = 3.14159265358979
    ''' <summary>
    ''' Count of result entries scanned on load, set by the caller before the form is shown; zero or
    ''' less skips the scan, so nothing is drawn.
    ''' </summary>
    Public intMaxBlobNum As Integer
    ''' <summary>
    ''' Blob number shown now; it stays at the Integer default of 0 if the load scan finds no blob.
    ''' </summary>
    Private m_intBlobNo As Integer

    Private Sub frmBlobResult_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intResultArea As Integer
        Dim i As Integer
        ' -1 acts as a sentinel that any non-negative area beats. The strict < keeps the lowest
        ' index on ties: for areas 50, 80, 80 the chosen index is 1.
        Dim intMaxResultArea As Integer = -1
        Dim intMaxResultAreaNum As Integer = -1

        '最大面積ブローブを求め描画する
        For i = 0 To intMaxBlobNum - 1
            intResultArea = frmMain.AxFvxBlob1.GetResultArea(i)
            If intMaxResultArea < intResultArea Then
                intMaxResultArea = intResultArea
                intMaxResultAreaNum = i
            End If
        Next

        If Not (-1 = intMaxResultAreaNum) Then
            ' The scan works on result indices, but navigation and drawing take blob numbers, so
            ' the index is converted here first.
            m_intBlobNo = frmMain.AxFvxBlob1.GetBlobNo(intMaxResultAreaNum)
            Call DrawOneFromBlobNo(m_intBlobNo)
        End If
    End Sub

    Private Sub btnExitForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExitForm.Click
        Me.Close()
    End Sub

    Private Sub btnParentBlob_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnParentBlob.Click
        Dim intParentBlobNo As Integer

        'ParentBlobNo取得
        intParentBlobNo = frmMain.AxFvxBlob1.GetParentFromBlobNo(m_intBlobNo)
        ' -1 means there is no parent, so the shown blob and m_intBlobNo stay unchanged. Drawing
        ' comes before the assignment, so if drawing throws, m_intBlobNo keeps the old blob.
        If Not (-1 = intParentBlobNo) Then
            Call DrawOneFromBlobNo(intParentBlobNo)
            m_intBlobNo = intParentBlobNo
        End If
    End Sub

    Private Sub btnChildBlob_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChildBlob.Click
        Dim intChildBlobNo As Integer

        'ChildBlobNo取得
        intChildBlobNo = frmMain.AxFvxBlob1.GetChildFromBlobNo(m_intBlobNo)
        ' Same rule as the parent button: -1 means no child, and nothing changes.
        If Not (-1 = intChildBlobNo) Then
            Call DrawOneFromBlobNo(intChildBlobNo)
            m_intBlobNo = intChildBlobNo
        End If
    End Sub

    Private Sub btnSiblingBlob_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSiblingBlob.Click
        Dim intSiblingBlobNo As Integer

        'SiblingBlobNo取得
        intSiblingBlobNo = frmMain.AxFvxBlob1.GetSiblingFromBlobNo(m_intBlobNo)
        ' Same rule: -1 means no sibling, and the current blob stays shown.
        If Not (-1 = intSiblingBlobNo) Then
            Call DrawOneFromBlobNo(intSiblingBlobNo)
            m_intBlobNo = intSiblingBlobNo
        End If
    End Sub

    Private Sub btnPeriphry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPeriphry.Click
        Dim i As Integer
        Dim pointGroup As New FvPointGroup
        Dim p As FvPoint
        Dim strPeriphry As String = ""

        ' Any exception from measuring or drawing is caught and reported with the blob tool's last
        ' error code.
        Try
            ' Periphry値の計測
            Call frmMain.AxFvxBlob1.GetResultPeriphryFromBlobNo(frmMain.AxFvxImageBin.GetOcx, _
                                                                m_intBlobNo, _
                                                                pointGroup, _
                                                                BLOB_VECTOR_TYPE.BLOB_VECTOR_PERIPHRY)

            ' Periphry座標を表示する
            For i = 0 To pointGroup.Count - 1
                ' Each point is appended with one decimal, so point 0 at (12.34, 5) becomes "[0]
                ' (x,y) = 12.3, 5.0)". The text is appended rather than replaced, so repeated
                ' clicks accumulate lines.
                p = pointGroup.Item2(i)
                strPeriphry = strPeriphry + "[" + i.ToString + "] (x,y) = " + _
                    Format$(p.x, "0.0") + ", " + _
                    Format$(p.y, "0.0") + ")" + vbCrLf
            Next i
            strPeriphry = strPeriphry + vbCrLf
            txtResult.Text = txtResult.Text + strPeriphry


            ' Periphry表示
            frmMain.AxFvxDisplayEx1.PenColor = Color.FromArgb(255, 0, 0)
            ' The periphry is drawn in red with first argument 1, while the other drawing here
            ' uses 0. The pen is then set back to the blue that DrawOneFromBlobNo uses.
            Call frmMain.AxFvxDisplayEx1.DrawData(1, pointGroup)
            frmMain.AxFvxDisplayEx1.PenColor = Color.FromArgb(0, 0, 255)
        Catch ex As Exception
            Dim ErrCode As Integer
            frmMain.AxFvxBlob1.GetErrReport(ErrCode)
            MsgBox("Periphry : 周囲長の計測できないブローブです : ErrorCode=" + ErrCode.ToString, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub btnBlobPaint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBlobPaint.Click
        Dim blobResult As New FvBlobResult
        Try
            '計測結果の取得
            Call frmMain.AxFvxBlob1.GetResultFromBlobNo(m_intBlobNo, blobResult)
            ' The paint colour follows the blob's own colour value: 0 paints black, and anything
            ' else paints white.
            If 0 = blobResult.color Then
                Call frmMain.AxFvxBlob1.BlobPaintFromBlobNo(frmMain.AxFvxImageBin.GetOcx, m_intBlobNo, COLOR_TYPE.COLOR_TYPE_BLACK)
            Else
                Call frmMain.AxFvxBlob1.BlobPaintFromBlobNo(frmMain.AxFvxImageBin.GetOcx, m_intBlobNo, COLOR_TYPE.COLOR_TYPE_WHITE)
            End If
            ' The binary image is redrawn so the painted blob becomes visible.
            Call frmMain.AxFvxDisplayEx1.DrawImage(frmMain.AxFvxImageBin.GetOcx)
        Catch ex As Exception
            Dim ErrCode As Integer
            frmMain.AxFvxBlob1.GetErrReport(ErrCode)
            MsgBox("ErrorCode=" + ErrCode.ToString + ", " + Err.Description, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub DrawOneFromBlobNo(ByVal intBlobNo As Integer)
        Dim Angle As Double
        Dim BlobResult As New FvBlobResult
        Dim ellipse As New FvEllipse
        Dim line2D As New FvLine

        txtBlobNo.Text = intBlobNo.ToString
        With frmMain
            ' Clearing first leaves only the newly selected blob's drawings; the execution region
            ' is redrawn in light blue as a backdrop.
            Call .AxFvxDisplayEx1.ClearOverlay()
            .AxFvxDisplayEx1.PenColor = Color.FromArgb(192, 192, 255)
            Call .AxFvxDisplayEx1.DrawData(0, .m_ExeRegion)

            '計測結果の取得
            Call .AxFvxBlob1.GetResultFromBlobNo(intBlobNo, BlobResult)
        End With
        txtResult.Text = "ブローブ番号 : " + Format$(BlobResult.blob_no, "0") + vbCrLf + _
            "穴を含まない面積 : " + Format$(BlobResult.area, "0.00") + vbCrLf + _
            "穴数 : " + Format$(BlobResult.hole_num, "0.00") + vbCrLf + _
            "周囲長 : " + Format$(BlobResult.perim, "0.00") + vbCrLf + _
            "等価楕円主軸長 : " + Format$(BlobResult.ellipse_long, "0.00") + vbCrLf + _
            "等価楕円副軸長 : " + Format$(BlobResult.ellipse_short, "0.00") + vbCrLf + _
            "等価楕円傾斜角 : " + Format$(BlobResult.ellipse_angle, "0.00") + vbCrLf + _
            "重心座標 : ( " + Format$(BlobResult.center_x, "0.00") + " , " + Format$(BlobResult.center_y, "0.00") + " )" + vbCrLf + _
            "X最小値 : " + Format$(BlobResult.x_min, "0.00") + vbCrLf + _
            "X最大値 : " + Format$(BlobResult.x_max, "0.00") + vbCrLf + _
            "Y最小値 : " + Format$(BlobResult.y_min, "0.00") + vbCrLf + _
            "Y最大値 : " + Format$(BlobResult.y_max, "0.00") + vbCrLf + _
            "穴を含めた面積 : " + Format$(BlobResult.total_area, "0.00") + vbCrLf + _
            "外接長方形 左上 : ( " + Format$(BlobResult.bounding_top_x, "0.00") + " , " + Format$(BlobResult.bounding_top_y, "0.00") + " )" + vbCrLf + _
            "外接長方形 右上 : ( " + Format$(BlobResult.bounding_right_x, "0.00") + " , " + Format$(BlobResult.bounding_right_y, "0.00") + " )" + vbCrLf + _
            "外接長方形 左下 : ( " + Format$(BlobResult.bounding_left_x, "0.00") + " , " + Format$(BlobResult.bounding_left_y, "0.00") + " )" + vbCrLf + _
            "外接長方形 右下 : ( " + Format$(BlobResult.bounding_bottom_x, "0.00") + " , " + Format$(BlobResult.bounding_bottom_y, "0.00") + " )" + vbCrLf

        ' The hole count appears here a second time; like the other counts it uses the "0.00"
        ' format.
        txtResult.Text = txtResult.Text + _
            "穴個数 : " + Format$(BlobResult.hole_num, "0.00") + vbCrLf + _
            "穴距離平均 : " + Format$(BlobResult.hole_dist_ave, "0.00") + vbCrLf + _
            "穴距離最小 : " + Format$(BlobResult.hole_dist_min, "0.00") + vbCrLf + _
            "穴距離最大 : " + Format$(BlobResult.hole_dist_max, "0.00") + vbCrLf + _
            "隣接ブローブ数 : " + Format$(BlobResult.sibling_num, "0.00") + vbCrLf + _
            "隣接ブローブ距離平均 : " + Format$(BlobResult.sdist_ave, "0.00") + vbCrLf + _
            "隣接ブローブ距離最小 : " + Format$(BlobResult.sdist_min, "0.00") + vbCrLf + _
            "隣接ブローブ距離最大 : " + Format$(BlobResult.sdist_max, "0.00") + vbCrLf + _
            vbCrLf

        frmMain.AxFvxDisplayEx1.PenColor = Color.FromArgb(0, 0, 255)
        '等価楕円傾斜角表示
        '楕円
        ellipse.angle = BlobResult.ellipse_angle
        ellipse.axis_x = BlobResult.ellipse_long
        ellipse.axis_y = BlobResult.ellipse_short
        ellipse.x = BlobResult.center_x
        ellipse.y = BlobResult.center_y
        Call frmMain.AxFvxDisplayEx1.DrawData(0, ellipse)

        '表示
        '長軸
        Angle = BlobResult.ellipse_angle * PI / 180
        ' The line is given as (a, b, c) with a = -sinθ, b = cosθ, c = cx·sinθ - cy·cosθ.
        ' Substituting the centroid into a·x + b·y + c gives zero, so the long axis passes through
        ' the centroid in direction (cosθ, sinθ). For an angle of 0: a = 0, b = 1, c = -cy, giving
        ' the horizontal line y = cy.
        line2D.a = -Math.Sin(Angle)
        line2D.b = Math.Cos(Angle)
        line2D.c = BlobResult.center_x * Math.Sin(Angle) - BlobResult.center_y * Math.Cos(Angle)
        Call frmMain.AxFvxDisplayEx1.DrawData(0, line2D)

        '短軸
        Angle = (BlobResult.ellipse_angle + 90) * PI / 180
        ' Adding 90° makes the short axis perpendicular to the long axis, through the same
        ' centroid, by the same formula.
        line2D.a = -Math.Sin(Angle)
        line2D.b = Math.Cos(Angle)
        line2D.c = BlobResult.center_x * Math.Sin(Angle) - BlobResult.center_y * Math.Cos(Angle)
        Call frmMain.AxFvxDisplayEx1.DrawData(0, line2D)

        ' The blob result is drawn last, on top of the ellipse and axes.
        Call frmMain.AxFvxDisplayEx1.DrawData(0, BlobResult)
    End Sub
End Class
