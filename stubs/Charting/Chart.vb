' Stands in for System.Windows.Forms.DataVisualization.Charting.Chart (Mono's copy throws in
' ChartAreas.Add and Series.Add), written from the program's callers: frmReportFlow,
' frmReportMonth and frmReportYear. A plain drawing of the points by chart type.

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Series colours come from this fixed list by series index, and this stub's Series has no
        ''' Color to set, unlike the real chart, whose series take colours from its default palette
        ''' and can set their own.
        ''' </summary>
        Private Shared ReadOnly s_arrColors() As Color = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.IndianRed,
            Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.Peru, Color.SlateGray}

        Private ReadOnly m_colAreas As ChartAreaCollection
        Private ReadOnly m_colSeries As SeriesCollection
        Private ReadOnly m_colLegends As LegendCollection

        Public Sub New()
            m_colAreas = New ChartAreaCollection(Me)
            m_colSeries = New SeriesCollection(Me)
            m_colLegends = New LegendCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public ReadOnly Property ChartAreas As ChartAreaCollection
            Get
                Return m_colAreas
            End Get
        End Property

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return m_colSeries
            End Get
        End Property

        Public ReadOnly Property Legends As LegendCollection
            Get
                Return m_colLegends
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_colAreas.Count = 0 OrElse ClientSize.Width < 40 OrElse ClientSize.Height < 40 Then Exit Sub
            Dim g As Graphics = e.Graphics
            ' Only the first chart area is drawn, and every series goes into it; the real chart
            ' lays out each area and puts a series in the area its ChartArea names.
            Dim objArea As ChartArea = m_colAreas(0)
            Dim fltText As Single = Font.GetHeight(g)
            Dim rcPlot As New RectangleF(4, fltText + 6, ClientSize.Width - 14, ClientSize.Height - 2 * fltText - 12)

            ' The legend here is a row of series names at the top right whenever any Legend
            ' exists; the real chart docks each legend by its settings, to the right by default,
            ' and for a pie lists the points rather than the series.
            If m_colLegends.Count > 0 Then DrawLegend(g, fltText)
            If m_colSeries.Count = 0 Then
                FillArea(g, objArea, rcPlot)
                Exit Sub
            End If

            Select Case m_colSeries(0).ChartType
                Case SeriesChartType.Pie, SeriesChartType.Doughnut, SeriesChartType.Funnel, SeriesChartType.Pyramid
                    FillArea(g, objArea, rcPlot)
                    DrawShares(g, objArea, m_colSeries(0), rcPlot)
                Case Else
                    DrawAxes(g, objArea, rcPlot)
            End Select
        End Sub

        Private Sub FillArea(ByVal g As Graphics, ByVal objArea As ChartArea, ByVal rc As RectangleF)
            Dim clrBack As Color = If(objArea.BackColor.IsEmpty, Color.White, objArea.BackColor)
            If objArea.BackGradientStyle = GradientStyle.TopBottom AndAlso Not objArea.BackSecondaryColor.IsEmpty Then
                Using br As New LinearGradientBrush(rc, clrBack, objArea.BackSecondaryColor, LinearGradientMode.Vertical)
                    g.FillRectangle(br, rc)
                End Using
            Else
                Using br As New SolidBrush(clrBack)
                    g.FillRectangle(br, rc)
                End Using
            End If
        End Sub

        Private Sub DrawLegend(ByVal g As Graphics, ByVal fltText As Single)
            Dim x As Single = ClientSize.Width - 6
            For i As Integer = m_colSeries.Count - 1 To 0 Step -1
                Dim fltWidth As Single = g.MeasureString(m_colSeries(i).Name, Font).Width
                x -= fltWidth
                g.DrawString(m_colSeries(i).Name, Font, Brushes.Black, x, 2)
                x -= fltText + 2
                Using br As New SolidBrush(s_arrColors(i Mod s_arrColors.Length))
                    g.FillRectangle(br, x, 4, fltText - 4, fltText - 4)
                End Using
                x -= 8
            Next
        End Sub

        ''' <summary>The text under a point: its X value, dates in the axis label format.</summary>
        Private Shared Function PointLabel(ByVal objArea As ChartArea, ByVal objPoint As DataPoint) As String
            If objPoint.XValue Is Nothing Then Return ""
            ' Format is applied only to X values that are dates here; the real axis applies
            ' LabelStyle.Format to numeric labels too.
            If TypeOf objPoint.XValue Is Date AndAlso objArea.AxisX.LabelStyle.Format.Length > 0 Then
                Return CDate(objPoint.XValue).ToString(objArea.AxisX.LabelStyle.Format)
            End If
            Return objPoint.XValue.ToString()
        End Function

        ''' <summary>Column, Bar, Line, Spline and Area: value axis with grid, one slot per point.</summary>
        Private Sub DrawAxes(ByVal g As Graphics, ByVal objArea As ChartArea, ByVal rcPlot As RectangleF)
            Dim blnBar As Boolean = m_colSeries(0).ChartType = SeriesChartType.Bar
            Dim intSlots As Integer = 0
            Dim dblMin As Double = 0
            Dim dblMax As Double = 0
            For Each objSeries As Series In m_colSeries
                intSlots = Math.Max(intSlots, objSeries.Points.Count)
                For Each objPoint As DataPoint In objSeries.Points
                    dblMin = Math.Min(dblMin, objPoint.YValue)
                    dblMax = Math.Max(dblMax, objPoint.YValue)
                Next
            Next
            If dblMax = dblMin Then dblMax = dblMin + 1
            Dim dblStep As Double = Math.Pow(10, Math.Floor(Math.Log10((dblMax - dblMin) / 5)))
            For Each intMul As Integer In {1, 2, 5, 10}
                If (dblMax - dblMin) / (dblStep * intMul) <= 5 Then dblStep *= intMul : Exit For
            Next
            dblMin = Math.Floor(dblMin / dblStep) * dblStep
            dblMax = Math.Ceiling(dblMax / dblStep) * dblStep

            ' Room for the labels left of and under the plot.
            Dim lstSlotLabels As New List(Of String)
            Dim objFirst As Series = m_colSeries(0)
            For i As Integer = 0 To intSlots - 1
                lstSlotLabels.Add(If(i < objFirst.Points.Count, PointLabel(objArea, objFirst.Points(i)), ""))
            Next
            Dim fltLeft As Single = 0
            If blnBar Then
                For Each s As String In lstSlotLabels
                    fltLeft = Math.Max(fltLeft, g.MeasureString(s, Font).Width)
                Next
            Else
                fltLeft = Math.Max(g.MeasureString(dblMin.ToString("0.##"), Font).Width, g.MeasureString(dblMax.ToString("0.##"), Font).Width)
            End If
            rcPlot = New RectangleF(rcPlot.Left + fltLeft + 4, rcPlot.Top, rcPlot.Width - fltLeft - 4, rcPlot.Height)
            If rcPlot.Width < 10 Then Exit Sub
            FillArea(g, objArea, rcPlot)

            ' Value v and slot i as a position along their axes.
            Dim fnValue As Func(Of Double, Single) =
                Function(v As Double) If(blnBar, rcPlot.Left + CSng((v - dblMin) / (dblMax - dblMin) * rcPlot.Width),
                                                 rcPlot.Bottom - CSng((v - dblMin) / (dblMax - dblMin) * rcPlot.Height))
            Dim fltSlot As Single = If(blnBar, rcPlot.Height, rcPlot.Width) / Math.Max(1, intSlots)
            Dim fnSlot As Func(Of Integer, Single) =
                Function(i As Integer) If(blnBar, rcPlot.Top, rcPlot.Left) + fltSlot * (i + 0.5F)

            Using penGrid As New Pen(objArea.AxisY.MajorGrid.LineColor), penAxis As New Pen(objArea.AxisY.LineColor)
                Dim dblTick As Double = dblMin
                While dblTick <= dblMax + dblStep / 2
                    Dim p As Single = fnValue(dblTick)
                    Dim strTick As String = dblTick.ToString("0.##")
                    Dim szTick As SizeF = g.MeasureString(strTick, Font)
                    If blnBar Then
                        g.DrawLine(penGrid, p, rcPlot.Top, p, rcPlot.Bottom)
                        g.DrawString(strTick, Font, Brushes.Black, p - szTick.Width / 2, rcPlot.Bottom + 2)
                    Else
                        g.DrawLine(penGrid, rcPlot.Left, p, rcPlot.Right, p)
                        g.DrawString(strTick, Font, Brushes.Black, rcPlot.Left - szTick.Width - 2, p - szTick.Height / 2)
                    End If
                    dblTick += dblStep
                End While
                g.DrawLine(penAxis, rcPlot.Left, rcPlot.Top, rcPlot.Left, rcPlot.Bottom)
                g.DrawLine(penAxis, rcPlot.Left, rcPlot.Bottom, rcPlot.Right, rcPlot.Bottom)
            End Using

            ' Slot labels; every other one dropped while they would overlap.
            Dim fltLabel As Single = If(blnBar, Font.GetHeight(g), 0)
            If Not blnBar Then
                For Each s As String In lstSlotLabels
                    fltLabel = Math.Max(fltLabel, g.MeasureString(s, Font).Width)
                Next
            End If
            Dim intEvery As Integer = Math.Max(1, CInt(Math.Ceiling(fltLabel / Math.Max(1, fltSlot))))
            For i As Integer = 0 To intSlots - 1 Step intEvery
                Dim szLabel As SizeF = g.MeasureString(lstSlotLabels(i), Font)
                If blnBar Then
                    g.DrawString(lstSlotLabels(i), Font, Brushes.Black, rcPlot.Left - szLabel.Width - 2, fnSlot(i) - szLabel.Height / 2)
                Else
                    g.DrawString(lstSlotLabels(i), Font, Brushes.Black, fnSlot(i) - szLabel.Width / 2, rcPlot.Bottom + 2)
                End If
            Next

            Dim fltZero As Single = fnValue(Math.Max(dblMin, 0))
            For intSeries As Integer = 0 To m_colSeries.Count - 1
                Dim objSeries As Series = m_colSeries(intSeries)
                Dim clr As Color = s_arrColors(intSeries Mod s_arrColors.Length)
                Dim arrPts(objSeries.Points.Count - 1) As PointF
                For i As Integer = 0 To objSeries.Points.Count - 1
                    Dim v As Single = fnValue(objSeries.Points(i).YValue)
                    arrPts(i) = If(blnBar, New PointF(v, fnSlot(i)), New PointF(fnSlot(i), v))
                Next
                Using br As New SolidBrush(clr), pen As New Pen(clr, 2)
                    Select Case objSeries.ChartType
                        Case SeriesChartType.Line, SeriesChartType.Spline
                            If arrPts.Length > 1 Then
                                If objSeries.ChartType = SeriesChartType.Spline Then g.DrawCurve(pen, arrPts) Else g.DrawLines(pen, arrPts)
                            End If
                            For Each pt As PointF In arrPts
                                ' Every point of a line or spline gets a dot here; the real chart
                                ' draws no markers unless MarkerStyle is set.
                                g.FillEllipse(br, pt.X - 3, pt.Y - 3, 6, 6)
                            Next
                        Case SeriesChartType.Area
                            If arrPts.Length > 0 Then
                                Dim lstPoly As New List(Of PointF)(arrPts)
                                lstPoly.Add(New PointF(arrPts(arrPts.Length - 1).X, fltZero))
                                lstPoly.Add(New PointF(arrPts(0).X, fltZero))
                                ' The area is filled partly transparent here, unlike the real
                                ' chart, which fills it with the opaque series colour by default.
                                Using brArea As New SolidBrush(Color.FromArgb(160, clr))
                                    g.FillPolygon(brArea, lstPoly.ToArray())
                                End Using
                            End If
                        Case Else
                            ' Column or Bar: the series share each slot side by side.
                            Dim fltThick As Single = fltSlot * 0.7F / m_colSeries.Count
                            For i As Integer = 0 To arrPts.Length - 1
                                Dim fltFrom As Single = fnSlot(i) - fltSlot * 0.35F + fltThick * intSeries
                                If blnBar Then
                                    g.FillRectangle(br, Math.Min(fltZero, arrPts(i).X), fltFrom, Math.Abs(arrPts(i).X - fltZero), fltThick)
                                Else
                                    g.FillRectangle(br, fltFrom, Math.Min(fltZero, arrPts(i).Y), fltThick, Math.Abs(arrPts(i).Y - fltZero))
                                End If
                            Next
                    End Select
                End Using
                If objSeries.IsValueShownAsLabel Then
                    For i As Integer = 0 To arrPts.Length - 1
                        Dim strValue As String = objSeries.Points(i).YValue.ToString("0.##")
                        Dim szValue As SizeF = g.MeasureString(strValue, Font)
                        If blnBar Then
                            g.DrawString(strValue, Font, Brushes.Black, arrPts(i).X + 2, arrPts(i).Y - szValue.Height / 2)
                        Else
                            g.DrawString(strValue, Font, Brushes.Black, arrPts(i).X - szValue.Width / 2, arrPts(i).Y - szValue.Height)
                        End If
                    Next
                End If
            Next
        End Sub

        ''' <summary>Pie, Doughnut, Funnel and Pyramid: each point's share of the first series.</summary>
        Private Sub DrawShares(ByVal g As Graphics, ByVal objArea As ChartArea, ByVal objSeries As Series, ByVal rcPlot As RectangleF)
            Dim intCount As Integer = objSeries.Points.Count
            Dim dblTotal As Double = 0
            Dim dblMax As Double = 0
            For Each objPoint As DataPoint In objSeries.Points
                dblTotal += Math.Abs(objPoint.YValue)
                dblMax = Math.Max(dblMax, Math.Abs(objPoint.YValue))
            Next
            If dblTotal = 0 Then Exit Sub

            Dim blnRound As Boolean = objSeries.ChartType = SeriesChartType.Pie OrElse objSeries.ChartType = SeriesChartType.Doughnut
            Dim fltSize As Single = Math.Min(rcPlot.Width, rcPlot.Height) - 8
            Dim rcPie As New RectangleF(rcPlot.Left + (rcPlot.Width - fltSize) / 2, rcPlot.Top + (rcPlot.Height - fltSize) / 2, fltSize, fltSize)
            Dim fltBand As Single = rcPlot.Height / intCount
            ' Shapes first, then the labels on top of them.
            For intPass As Integer = 0 To 1
                Dim fltStart As Single = -90
                For i As Integer = 0 To intCount - 1
                    Dim objPoint As DataPoint = objSeries.Points(i)
                    Dim strLabel As String = PointLabel(objArea, objPoint)
                    If objSeries.IsValueShownAsLabel Then strLabel &= " " & objPoint.YValue.ToString("0.##")
                    Dim szLabel As SizeF = g.MeasureString(strLabel, Font)
                    If blnRound Then
                        Dim fltSweep As Single = CSng(Math.Abs(objPoint.YValue) / dblTotal * 360)
                        If intPass = 0 Then
                            Using br As New SolidBrush(s_arrColors(i Mod s_arrColors.Length))
                                g.FillPie(br, rcPie.X, rcPie.Y, rcPie.Width, rcPie.Height, fltStart, fltSweep)
                            End Using
                        Else
                            Dim dblMid As Double = (fltStart + fltSweep / 2) * Math.PI / 180
                            Dim fltR As Single = fltSize * If(objSeries.ChartType = SeriesChartType.Doughnut, 0.375F, 0.3F)
                            g.DrawString(strLabel, Font, Brushes.Black,
                                         rcPie.X + fltSize / 2 + fltR * CSng(Math.Cos(dblMid)) - szLabel.Width / 2,
                                         rcPie.Y + fltSize / 2 + fltR * CSng(Math.Sin(dblMid)) - szLabel.Height / 2)
                        End If
                        fltStart += fltSweep
                    Else
                        ' Funnel from the top, Pyramid from the bottom; width by value.
                        Dim intRow As Integer = If(objSeries.ChartType = SeriesChartType.Pyramid, intCount - 1 - i, i)
                        Dim y As Single = rcPlot.Top + fltBand * intRow
                        If intPass = 0 Then
                            ' Funnel and Pyramid segments are centred bars of equal height whose
                            ' width follows the value; the real chart draws tapering shapes
                            ' instead of bars.
                            Dim fltWidth As Single = CSng(Math.Abs(objPoint.YValue) / dblMax * (rcPlot.Width - 8))
                            Using br As New SolidBrush(s_arrColors(i Mod s_arrColors.Length))
                                g.FillRectangle(br, rcPlot.Left + (rcPlot.Width - fltWidth) / 2, y + 1, fltWidth, fltBand - 2)
                            End Using
                        Else
                            g.DrawString(strLabel, Font, Brushes.Black, rcPlot.Left + (rcPlot.Width - szLabel.Width) / 2, y + (fltBand - szLabel.Height) / 2)
                        End If
                    End If
                Next
                If intPass = 0 AndAlso objSeries.ChartType = SeriesChartType.Doughnut Then
                    Using brHole As New SolidBrush(If(objArea.BackColor.IsEmpty, Color.White, objArea.BackColor))
                        g.FillEllipse(brHole, rcPie.X + fltSize / 4, rcPie.Y + fltSize / 4, fltSize / 2, fltSize / 2)
                    End Using
                End If
            Next
        End Sub

    End Class

End Namespace
