' Draws a line chart of line_p points into a new bitmap and shows it in
' mainForm.HomeControl.line_graph. draw_line_graph takes the lowest and highest totals as the
' vertical range and spaces the points evenly across the width. It writes each point's x position
' and 0–100 relative height back into the caller's objects and draws them in order: a marker for
' each point, a lighter segment from the point before it, then the value and date labels. Gray
' axes, plus labels for the largest and smallest totals, finish the chart. The two pens are
' fields, created again on each call and disposed at its end, together with the font, graphics and
' old image.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class cdn_draw_line_graph

    Dim i As Integer
    Dim canvas As Bitmap
    Dim g As Graphics
    Dim arr_max As Integer
    Dim arr_min As Integer
    Dim line_point As Pen
    Dim line_line As Pen

    Public Class line_p
        Public pos_x As Integer
        Public Property p_x As Integer
            Get
                Return pos_x
            End Get
            Set(ByVal value As Integer)
                pos_x = value
            End Set
        End Property

        Public relative As Integer
        Public Property rel As Integer
            Get
                Return relative
            End Get
            Set(ByVal value As Integer)
                relative = value
            End Set
        End Property

        Sub set_x(ByVal xv As Integer)
            pos_x = xv
        End Sub
        Sub set_r(ByVal re As Integer)
            relative = re
        End Sub
        Public date_str As String
        Public total As Integer
    End Class

    Dim graph_area_margin As Integer = 20

    Dim x_unit As Integer

    Public Sub draw_line_graph(ByVal list As List(Of line_p), ByVal date_label_margin As Integer)
        If mainForm.HomeControl.line_graph.Width = 0 Or mainForm.HomeControl.line_graph.Height = 0 Then
            Debug.WriteLine("最小化")
        Else
            mainForm.HomeControl.line_graph.BackColor = mainForm.ccd.table_row
            line_point = New Pen(mainForm.ccd.table_text, 10)
            ' An alpha of 120 out of 255 draws the connecting lines in the text colour but lighter
            ' than the markers.
            line_line = New Pen(Color.FromArgb(120, mainForm.ccd.table_text.R, mainForm.ccd.table_text.G, mainForm.ccd.table_text.B), 2)
            line_point.Alignment = PenAlignment.Center
            line_line.Alignment = PenAlignment.Center

            Debug.WriteLine(mainForm.HomeControl.line_graph.Width)
            Debug.WriteLine(mainForm.HomeControl.line_graph.Height)
            canvas = New Bitmap(mainForm.HomeControl.line_graph.Width, mainForm.HomeControl.line_graph.Height)
            g = Graphics.FromImage(canvas)

            arr_max = get_arr_max(list)
            arr_min = get_arr_min(list)
            ' This equals Width/(Count+1); a width of 600 with 5 points gives x_unit 100 and
            ' points at x 100 to 500.
            x_unit = (mainForm.HomeControl.line_graph.Width / 2) / ((list.Count + 1) / 2)

            For i = 0 To list.Count - 1
                Debug.WriteLine((i + 1) * x_unit)
                list(i).p_x = (i + 1) * x_unit
                Debug.WriteLine(list(i).pos_x)
                list(i).set_r(get_relative_val(list(i).total, arr_min, arr_max))
                Debug.WriteLine(list(i).relative)
            Next

            ' Ver is the height used for relative values 0 to 100: y = Ver - Ver*rel/100 + 20 puts
            ' 100 at y 20 and 0 at Height-50. With a height of 270, Ver is 200, so rel 0 maps to
            ' 220, rel 50 to 120 and rel 100 to 20.
            Dim Ver As Integer = mainForm.HomeControl.line_graph.Height - 70

            Dim f As New Font("ms ui gothic", 8)

            For i = 0 To list.Count - 1
                Debug.WriteLine(list(i).relative)

                Dim y As Integer = Ver - CInt((Ver * (list(i).relative)) / 100) + 20
                Debug.WriteLine(list(i).pos_x)
                ' Each marker is a 10 px wide pen stroke 10 px long, which makes a small square;
                ' the connecting lines below use y + 5 so that they meet the marker centres.
                g.DrawLine(line_point, list(i).pos_x, y, list(i).pos_x, y + 10)
                If i > 0 Then
                    Dim pre_y As Integer = Ver - CInt((Ver * (list(i - 1).relative)) / 100) + 20
                    g.SmoothingMode = SmoothingMode.AntiAlias
                    g.DrawLine(line_line, list(i - 1).pos_x, pre_y + 5, list(i).pos_x, y + 5)
                End If

                Dim sb As New SolidBrush(mainForm.ccd.table_text)

                ' The Integer total is converted to text implicitly and drawn 10 px to the right
                ' of the marker.
                g.DrawString(list(i).total, f, sb, list(i).pos_x + 10, y)
                ' The caller supplies date_label_margin to shift the date left under its marker;
                ' the label sits 15 px above the bottom edge, below the x axis at Height-20.
                g.DrawString(list(i).date_str, f, sb, list(i).pos_x - date_label_margin, mainForm.HomeControl.line_graph.Height - 15)
                sb.Dispose()

            Next
            g.DrawLine(Pens.Gray, 20, mainForm.HomeControl.line_graph.Height - 20, mainForm.HomeControl.line_graph.Width - 20, mainForm.HomeControl.line_graph.Height - 20)
            g.DrawLine(Pens.Gray, 20, 20, 20, mainForm.HomeControl.line_graph.Height - 20)

            ' When all totals are equal, every point gets relative 0 and lies on the bottom row,
            ' so only the minimum label is drawn.
            If arr_max <> arr_min Then g.DrawString(arr_max, f, Brushes.Gray, 5, 20)
            g.DrawString(arr_min, f, Brushes.Gray, 5, mainForm.HomeControl.line_graph.Height - 50)

            ' The drawing objects and the bitmap shown before are released once the new one is shown.
            Dim old_image As Image = mainForm.HomeControl.line_graph.Image
            mainForm.HomeControl.line_graph.Image = canvas
            If old_image IsNot Nothing Then old_image.Dispose()
            f.Dispose()
            line_point.Dispose()
            line_line.Dispose()
            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same 0–100 mapping as the bar graph. An empty range returns 0. The multiply by 100 is done
    ''' in Long, so large totals don't overflow.
    ''' </summary>
    Private Function get_relative_val(ByVal target_val As Integer, ByVal b_val As Integer, ByVal m_val As Integer) As Integer
        Dim result As Integer = 0
        Dim before_val As Integer = b_val
        Dim max_val As Integer = m_val
        If max_val = before_val Then
            Return result
        End If
        result = ((CLng(target_val) - before_val) * 100) / (max_val - before_val)
        Return result
    End Function

    ''' <summary>
    ''' Returns 0 for an empty list. The first total starts the running value.
    ''' </summary>
    Private Function get_arr_max(ByVal arr As List(Of line_p)) As Integer
        ' Because the first total starts the running value, a list whose totals are all negative
        ' still returns its largest total rather than 0.
        Dim max As Integer = 0

        For i As Integer = 0 To arr.Count - 1
            If i = 0 Then
                max = arr(i).total
            End If
            If max < arr(i).total Then
                max = arr(i).total
            End If
        Next
        Return max
    End Function

    ''' <summary>
    ''' Returns 0 for an empty list. The first total starts the running value.
    ''' </summary>
    Private Function get_arr_min(ByVal arr As List(Of line_p)) As Integer
        ' Likewise a list whose totals are all positive returns its smallest total rather than 0,
        ' so the bottom of the chart is the lowest value, not zero.
        Dim min As Integer = 0

        For i As Integer = 0 To arr.Count - 1
            If i = 0 Then
                min = arr(i).total
            End If
            If min > arr(i).total Then
                min = arr(i).total
            End If
        Next

        Return min
    End Function

End Class
