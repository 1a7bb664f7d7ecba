' Draws a horizontal bar chart into a new bitmap and shows it in mainForm.HomeControl.bar_graph.
' draw_bar_graph finds the largest total, writes each item's row position and its 0–100 length
' back into the caller's bar_p objects, and then draws, row by row, a label, a bar coloured by
' division and the value. A vertical axis line at the bar origin finishes the chart. Colours come
' from mainForm.ccd, and all drawing objects are created and released within one call.
Imports System.Drawing
Public Class cdn_draw_bar_graph

    Dim canvas As System.Drawing.Bitmap
    Dim g As Graphics

    Dim x_2 As Integer
    Dim y_unit As Integer
    Dim center_y As Integer
    Dim max_bar_width As Integer


    Public Class bar_p
        Public pos_y As Integer
        Public name_str As String
        Public total As Integer
        Public relative As Integer
        Public division As String

        Public Property p_y As Integer
            Get
                Return pos_y
            End Get
            Set(ByVal value As Integer)
                pos_y = value
            End Set
        End Property

        Public Property rel As Integer
            Get
                Return relative
            End Get
            Set(ByVal value As Integer)
                relative = value
            End Set
        End Property

    End Class

    Dim i As Integer
    Public Sub draw_bar_graph(ByVal list As List(Of bar_p))
        If mainForm.HomeControl.line_graph.Width = 0 Or mainForm.HomeControl.line_graph.Height = 0 Then
            Debug.WriteLine("最小化")
        Else
            mainForm.HomeControl.bar_graph.BackColor = mainForm.ccd.table_row

            canvas = New Bitmap(mainForm.HomeControl.bar_graph.Width, mainForm.HomeControl.bar_graph.Height)
            g = Graphics.FromImage(canvas)
            
            ' The left 20% of the width holds the labels and x_2 is where the bars start; a full
            ' bar uses 80% of what remains after a 20 px margin. For a width of 500: x_2 = 100 and
            ' max_bar_width = (500-20-100)*0.8 = 304, both rounded to Integer.
            x_2 = mainForm.HomeControl.bar_graph.Width * 0.2
            center_y = mainForm.HomeControl.bar_graph.Height / 2
            max_bar_width = (mainForm.HomeControl.bar_graph.Width - 20 - x_2) * 0.8
            ' This equals Height/(Count+1), so the rows are spread evenly with one gap above and
            ' one below; a height of 300 with 5 items gives y_unit 50 and rows at 50 to 250.
            y_unit = (mainForm.HomeControl.bar_graph.Height / 2) / ((list.Count + 1) / 2)

            Dim f As New Font("ms ui gothic", 8)

            Dim sb As New SolidBrush(mainForm.ccd.table_text)
            Dim p As New Pen(Color.White, 20)

            Dim maxVal As Integer = 0

            ' maxVal starts at 0, so if no total is above 0 the range is empty and every relative
            ' length becomes 0.
            For i = 0 To list.Count - 1
                If maxVal < list(i).total Then
                    maxVal = list(i).total
                End If
            Next

            For i = 0 To list.Count - 1
                list(i).p_y = (i + 1) * y_unit
                list(i).relative = get_relative_val(list(i).total, 0, maxVal)
            Next

            For i = 0 To list.Count - 1
                ' The text is raised by a quarter of the 20 px pen width so that it sits level
                ' with the thick bar drawn on the same row.
                g.DrawString(list(i).name_str, f, sb, 10, (y_unit * (i + 1)) - (p.Width / 4))
                If list(i).division = "収入" Then
                    p.Color = mainForm.ccd.table_text_in
                ElseIf list(i).division = "支出" Then
                    p.Color = mainForm.ccd.table_text_out
                Else
                    p.Color = mainForm.ccd.table_text_disable
                End If
                Debug.WriteLine(CInt(max_bar_width * (list(i).relative / 100)))
                ' The bar's end is its share of max_bar_width: relative 50 with a max_bar_width of
                ' 304 gives 152 px, ending at x 252 when x_2 is 100.
                g.DrawLine(p, x_2, (y_unit * (i + 1)), CInt(max_bar_width * (list(i).relative / 100)) + x_2, (y_unit * (i + 1)))
                If list(i).division = "支出" Then
                    ' For the expense division the total is printed with its sign flipped, placed
                    ' 10 px past the end of the bar.
                    g.DrawString(list(i).total * -1, f, sb, CInt(max_bar_width * (list(i).relative / 100)) + x_2 + 10, (y_unit * (i + 1)) - (p.Width / 4))
                Else
                    g.DrawString(list(i).total, f, sb, CInt(max_bar_width * (list(i).relative / 100)) + x_2 + 10, (y_unit * (i + 1)) - (p.Width / 4))
                End If
            Next
            Dim p2 As New Pen(mainForm.ccd.table_text_disable, 1)
            g.DrawLine(p2, x_2, 20, x_2, mainForm.HomeControl.bar_graph.Height - 20)

            ' The drawing objects and the bitmap shown before are released once the new one is shown.
            Dim old_image As Image = mainForm.HomeControl.bar_graph.Image
            mainForm.HomeControl.bar_graph.Image = canvas
            If old_image IsNot Nothing Then old_image.Dispose()
            f.Dispose()
            sb.Dispose()
            p.Dispose()
            p2.Dispose()
            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Maps target_val to a percentage of the range from b_val to m_val, e.g. 75 with a range of 0
    ''' to 300 gives 25. An empty range returns 0 instead of dividing by zero, and the multiply by
    ''' 100 is done in Long so large totals cannot overflow before the Integer result is rounded.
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

End Class
