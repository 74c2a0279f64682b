Imports ZedGraph
''' <summary>
''' Charts the natural monthly flow (Mainform.DischargeSingle) beside the modified flow of the
''' class checked in Lateral_FDc (Lateral_FDc.modifiedArranged), both in m3/s.
''' </summary>
Public Class modifiedFlow

    ''' <summary>
    ''' Lateral_FDc computes the modified flow of the checked class before each Show, so the chart
    ''' is drawn anew here, also when this window is already open.
    ''' </summary>
    Public Shadows Sub Show()
        Dim pane As GraphPane = ZedGraph_modified.GraphPane
        Dim natural As New PointPairList
        Dim modified As New PointPairList
        Dim labels(Mainform.noElements - 1) As String
        For i As Integer = 0 To Mainform.noElements - 1
            labels(i) = Mainform.month(i).Substring(0, 4) & "." & Mainform.month(i).Substring(4, 2)
            ' A missing (negative) month is left out of both lines.
            If Mainform.DischargeSingle(i) < 0 Then
                natural.Add(i + 1, PointPairBase.Missing)
                modified.Add(i + 1, PointPairBase.Missing)
            Else
                natural.Add(i + 1, Mainform.DischargeSingle(i))
                modified.Add(i + 1, Lateral_FDc.modifiedArranged(i))
            End If
        Next
        Dim checkedClass As RadioButton = Lateral_FDc.GroupBoxSelectEMC.Controls.OfType(Of RadioButton)().First(Function(r) r.Checked)

        pane.CurveList.Clear()
        pane.AddCurve("Natural", natural, Color.Teal, SymbolType.None)
        pane.AddCurve("Class " & checkedClass.Text, modified, Color.Crimson, SymbolType.None)
        pane.Title.Text = "MODIFIED MONTHLY FLOW"
        pane.XAxis.Title.Text = "Month"
        pane.XAxis.Type = AxisType.Text
        pane.XAxis.Scale.TextLabels = labels
        pane.YAxis.Title.Text = "Flow (m3/s)"
        ZedGraph_modified.AxisChange()
        ZedGraph_modified.Invalidate()
        MyBase.Show()
    End Sub

    Private Function ZedGraph_modified_PointValueEvent(ByVal sender As ZedGraphControl, ByVal pane As GraphPane, ByVal curve As CurveItem, ByVal iPt As Integer) As String Handles ZedGraph_modified.PointValueEvent
        Return pane.XAxis.Scale.TextLabels(iPt) & " , " & numberFormat(curve(iPt).Y)
    End Function

    ''' <summary>
    ''' The value with as many decimals as Displayflow's tooltips give: more as it gets smaller.
    ''' </summary>
    Public Function numberFormat(ByVal value As Single) As String
        If value < 0.00001 Then
            Return value.ToString("f6")
        ElseIf value < 0.0001 Then
            Return value.ToString("f5")
        ElseIf value < 0.001 Then
            Return value.ToString("f4")
        ElseIf value < 1 Then
            Return value.ToString("f3")
        ElseIf value < 10 Then
            Return value.ToString("f2")
        ElseIf value < 100 Then
            Return value.ToString("f1")
        Else
            Return value.ToString("f0")
        End If
    End Function
End Class
