' Drives a serial-connected acquisition device and a chart to show two input channels and to
' analyse a closed X-Y loop. Each display_* method sets the axes and a mode code, then starts
' Timer2. On Timer2's first tick the code sends 0xFE, reads a voltage word and a temperature word,
' and clears the stored data. On the fortieth tick it sends 0xFF, reads 120 four-byte samples
' through one of the *_plot methods and rebinds the chart. In capture mode the loop stays in
' DataGridView1, and Button7 turns it into a results row in DataGridView2 using calculate and the
' factor Button12 writes to Label17. DataGridView2 can then be drawn by plot_graph or written to
' Excel by save_file.
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports Excel = Microsoft.Office.Interop.Excel
''' <summary>
''' Keeps all acquisition and analysis state in form-level fields that the Timer2 tick handler, the
''' plot methods and the button handlers read and overwrite in turn.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' series0_table holds the trace bound to Series 0 (columns X, Y) and series1_table the trace or
    ''' markers bound to Series 1 (columns A, B). Both are cleared on tick 1 of Timer2.
    ''' </summary>
    Dim series0_table As New DataTable
    Dim series1_table As New DataTable
    ''' <summary>
    ''' X and Y hold the latest scaled sample; X_0 and Y_0 hold the loop's start point, which
    ''' xy_plot and capture_plot reuse as the closing row and as the filter limit.
    ''' </summary>
    Dim X, Y, X_0, Y_0 As Single
    ''' <summary>
    ''' sr is a row-number scratch value reused by several handlers; delay counts Timer2 ticks from
    ''' 1 to 40 and then goes back to 0.
    ''' </summary>
    Dim sr, delay As Integer
    ''' <summary>
    ''' Mode code read on tick 40 of Timer2: 0 runs x_plot, 1 y_plot, 2 xy_plot, 3 dual_plot and 4
    ''' capture_plot.
    ''' </summary>
    Dim x_y_xy_capture As Byte
    ''' <summary>
    ''' Holds one byte from ReadByte, which returns an Integer in the range 0 to 255.
    ''' </summary>
    Dim returnValue As Integer
    Dim time As Single
    ''' <summary>
    ''' high_voltage is the raw two-byte word shown in Label2; temp is the converted temperature
    ''' shown in Label9 and copied into result rows.
    ''' </summary>
    Dim high_voltage, temp As Integer
    ''' <summary>
    ''' Always set as ten times the number shown in Label2.
    ''' </summary>
    Dim Vpp As Single
    ''' <summary>
    ''' Inputs and outputs of calculate: Button7 sets the two points before each call and reads
    ''' x_point or y_point after it.
    ''' </summary>
    Dim x1, x2, y1, y2, x_point, y_point As Single

    ''' <summary>
    ''' One-byte command buffer; the code writes 0xFE to it before the status read and 0xFF before
    ''' each sample block.
    ''' </summary>
    Dim buffer() As Byte = {&H1}


    ''' <summary>
    ''' Builds the two data tables, fills the port list, starts Timer1 and sets up the grids and the
    ''' startup chart; every DataBind call in this form looks up the column names X, Y, A and B
    ''' added here.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Datatable for x-signal
        series0_table.Columns.Add("X", GetType(Single))
        series0_table.Columns.Add("Y", GetType(Single))

        'Datatable for x-signal
        series1_table.Columns.Add("A", GetType(Single))
        series1_table.Columns.Add("B", GetType(Single))

        'Giving Port Name in Combo box
        ComboBox1.Text = "COM15"

        'Adding Port name in Combo box
        For i As Integer = 0 To 255 Step 1
            ' Offers COM0 to COM255; Button1 opens whatever text the box holds, so a typed name
            ' outside the list is used as well.
            ComboBox1.Items.Add("COM" & i)
        Next

        'Triggering Time
        Timer1.Enabled = True

        'Initial setting
        delay = 0 ' Reseting the count to '0'


        'Datagrid form
        DataGridView1.ColumnCount = 5
        ' The plot methods fill only columns 0 to 2, and Button7 and Button12 read columns 1 and
        ' 2.
        DataGridView1.Columns.Item(0).Name = "S.No."
        DataGridView1.Columns.Item(1).Name = "x"
        DataGridView1.Columns.Item(2).Name = "y"
        DataGridView1.Columns.Item(3).Name = "x1"
        DataGridView1.Columns.Item(4).Name = "y1" ' takingwith for column

        ' DataGridView2 collects one results row per Button7 click; save_file and plot_graph read
        ' it.
        DataGridView2.ColumnCount = 5
        DataGridView2.Columns.Item(0).Name = "S.No."
        DataGridView2.Columns.Item(1).Name = "E (V/cm)    "
        DataGridView2.Columns.Item(2).Name = "Ec (V/cm)   "
        DataGridView2.Columns.Item(3).Name = "Pr (µC/cm^2)"
        DataGridView2.Columns.Item(4).Name = "Ps (µC/cm^2)" ' taking width for column

        DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells

        'chart
        With Chart1.ChartAreas(0)
            .AxisX.MinorGrid.Enabled = True
            .AxisY.MinorGrid.Enabled = True
            .AxisX.MajorGrid.LineColor = Color.Black
            .AxisY.MajorGrid.LineColor = Color.Black
            .AxisX.MinorGrid.LineColor = Color.SkyBlue
            .AxisY.MinorGrid.LineColor = Color.SkyBlue
            .AxisX.MajorGrid.LineWidth = 1
            .AxisY.MajorGrid.LineWidth = 1
            .AxisX.MinorGrid.LineWidth = 1
            .AxisY.MinorGrid.LineWidth = 1
            .AxisX.MinorGrid.Interval = 0.8
            .AxisY.MinorGrid.Interval = 0.4
            .AxisX.Minimum = -20
            .AxisX.Maximum = 20
            .AxisY.Minimum = -10
            .AxisY.Maximum = 10
            .AxisX.Interval = 4
            .AxisY.Interval = 2
            .AxisX.Title = "X-Axis"
            .AxisY.Title = "Y-Axis"
        End With

        ' X and Y are still 0 here, so Series 0 starts with a single point at the origin before
        ' any data arrives.
        series0_table.Rows.Add(New Object() {X, Y})

        With Chart1.Series(0)
            .Color = Color.Magenta
            .Points.DataBind(series0_table.DefaultView, "X", "Y", Nothing)
            .ChartType = SeriesChartType.Line
            .BorderWidth = 2
        End With

        ' Button7 stays disabled until Timer2 enables it after capture_plot has run.
        DataGridView1.Visible = False
        Label10.Visible = False
        Label11.Visible = False
        Button7.Enabled = False

        Chart1.Series(1).BorderWidth = 1 'initial xy shift


    End Sub

    ''' <summary>
    ''' Axes fit x_plot: time runs from 0 to 10 because 120 samples at i / 12 end near 9.92, and the
    ''' X-channel scaling reaches about ±12.5.
    ''' </summary>
    Private Sub display_x_signal() 'x-axis
        x_y_xy_capture = 0
        With Chart1.ChartAreas(0)
            .AxisX.MinorGrid.Interval = 0.2
            .AxisY.MinorGrid.Interval = 0.5
            .AxisX.Minimum = 0
            .AxisX.Maximum = 10
            .AxisY.Minimum = -12.5
            .AxisY.Maximum = 12.5
            .AxisX.Interval = 1
            .AxisY.Interval = 2.5
            .AxisX.Title = "X-Axis"
            .AxisY.Title = "Y-Axis"
        End With
        Timer2.Enabled = True

    End Sub

    ''' <summary>
    ''' The Y-channel scaling reaches about ±5, hence the narrower Y range.
    ''' </summary>
    Private Sub display_y_signal() 'Y-axis...
        x_y_xy_capture = 1

        With Chart1.ChartAreas(0)
            .AxisX.MinorGrid.Interval = 0.2
            .AxisY.MinorGrid.Interval = 0.2
            .AxisX.Minimum = 0
            .AxisX.Maximum = 10
            .AxisY.Minimum = -5
            .AxisY.Maximum = 5
            .AxisX.Interval = 1
            .AxisY.Interval = 1
            .AxisX.Title = "X-Axis"
            .AxisY.Title = "Y-Axis"
        End With
        Timer2.Enabled = True

    End Sub

    ''' <summary>
    ''' X-Y view: the X channel (about ±12.5) runs along the horizontal axis against the Y channel
    ''' (about ±5).
    ''' </summary>
    Private Sub display_xy_signal() 'xy-shift
        x_y_xy_capture = 2
        With Chart1.ChartAreas(0)
            .AxisX.MinorGrid.Interval = 0.5
            .AxisY.MinorGrid.Interval = 0.2
            .AxisX.Minimum = -12.5
            .AxisX.Maximum = 12.5
            .AxisY.Minimum = -5
            .AxisY.Maximum = 5
            .AxisX.Interval = 2.5
            .AxisY.Interval = 1
            .AxisX.Title = "X-Axis"
            .AxisY.Title = "Y-Axis"
        End With
        Timer2.Enabled = True

    End Sub

    ''' <summary>
    ''' Same axes as display_xy_signal but mode 4, which makes the Timer2 cycle stop after one
    ''' capture and enable Button7.
    ''' </summary>
    Private Sub display_capture_signal() 'xy-shift
        x_y_xy_capture = 4
        With Chart1.ChartAreas(0)
            .AxisX.MinorGrid.Interval = 0.5
            .AxisY.MinorGrid.Interval = 0.2
            .AxisX.Minimum = -12.5
            .AxisX.Maximum = 12.5
            .AxisY.Minimum = -5
            .AxisY.Maximum = 5
            .AxisX.Interval = 2.5
            .AxisY.Interval = 1
            .AxisX.Title = "X-Axis"
            .AxisY.Title = "Y-Axis"
        End With
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Both channels are drawn against time, so the Y range uses the wider ±12.5 range of the X
    ''' channel.
    ''' </summary>
    Private Sub display_dual_signal() 'xy-shift
        x_y_xy_capture = 3
        With Chart1.ChartAreas(0)
            .AxisX.MinorGrid.Interval = 0.2
            .AxisY.MinorGrid.Interval = 0.5
            .AxisX.Minimum = 0
            .AxisX.Maximum = 10
            .AxisY.Minimum = -12.5
            .AxisY.Maximum = 12.5
            .AxisX.Interval = 1
            .AxisY.Interval = 2.5
            .AxisX.Title = "X-Axis"
            .AxisY.Title = "Y-Axis"
        End With
        Timer2.Enabled = True

    End Sub

    ''' <summary>
    ''' Finds where the line through (x1, y1) and (x2, y2) meets both axes: x_point is where y = 0
    ''' and y_point is where x = 0. Example: (1, -1) and (3, 1) give slope 1 and intercept -2, so
    ''' x_point is 2 and y_point is -2. In Single arithmetic, equal x values or a flat segment
    ''' divide by zero and give Infinity or NaN instead of throwing.
    ''' </summary>
    Private Sub calculate()
        Dim slope As Single
        Dim intercept As Single
        slope = (y2 - y1) / (x2 - x1)
        intercept = y1 - slope * x1
        x_point = -intercept / slope
        y_point = intercept
    End Sub

    ''' <summary>
    ''' Drops the COM reference held for an Excel interop object and then forces a garbage
    ''' collection; any exception from ReleaseComObject is caught and ignored.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Sends 0xFF and then reads 120 samples of four bytes each, 480 bytes in all; each ReadByte
    ''' blocks until a byte arrives or the port's read timeout expires.
    ''' </summary>
    Private Sub x_plot()
        buffer(0) = &HFF
        SerialPort1.Write(buffer, 0, 1)
        For i As Integer = 0 To 119
            ' Each channel is a little-endian word: the low byte comes first, and the high byte is
            ' multiplied by 256.
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            X = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            X = X + returnValue * 256
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            Y = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            Y = Y + returnValue * 256

            ' Raw 2048 maps to 0; raw 4095 gives (4095 - 2048) / 163.84 ≈ 12.49 and raw 0 gives
            ' -12.5.
            X = ((X - 2048) / 163.84) 'using scaling of 10* probe i.e. x10
            ' Raw 4095 gives 2047 / 409.6 ≈ 5.0, matching the ±5 axes used for this channel.
            Y = ((Y - 2048) / 409.6) 'using scaling of  directly coming from probe

            ' i from 0 to 119 becomes time 0 to about 9.92, so the trace fits the 0 to 10 axis.
            time = i / 12
            ' Here columns X and Y of series0_table hold time and the X channel.
            series0_table.Rows.Add(New Object() {time, X})
        Next

        ' Points.DataBind copies the rows present at this moment, so the series is bound again
        ' after every acquisition.
        With Chart1.Series(0)
            .Color = Color.Magenta
            .Points.DataBind(series0_table.DefaultView, "X", "Y", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 2
        End With

        ' Series 1 is bound to series1_table, which x_plot itself never fills.
        With Chart1.Series(1)
            .Color = Color.Red
            .Points.DataBind(series1_table.DefaultView, "A", "B", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 2
        End With
        Label1.Visible = False
    End Sub

    Private Sub y_plot()
        buffer(0) = &HFF
        SerialPort1.Write(buffer, 0, 1)
        For i As Integer = 0 To 119
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            X = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            X = X + returnValue * 256
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            Y = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            Y = Y + returnValue * 256

            X = ((X - 2048) / 163.84) 'using scaling of 10* probe i.e. x10
            Y = ((Y - 2048) / 409.6) 'using scaling of  directly coming from probe

            time = i / 12

            ' Same exchange as x_plot; only the Y channel is stored against time, although both
            ' channels are read to keep the byte stream aligned.
            series0_table.Rows.Add(New Object() {time, Y})
        Next

        With Chart1.Series(0)
            .Color = Color.Magenta
            .Points.DataBind(series0_table.DefaultView, "X", "Y", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 2
        End With

        With Chart1.Series(1)
            .Color = Color.Red
            .Points.DataBind(series1_table.DefaultView, "A", "B", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 2
        End With
        Label1.Visible = False
    End Sub

    ''' <summary>
    ''' Builds one closed X-Y loop: samples go into DataGridView1 and series0_table as (X, Y) pairs,
    ''' and the start point is appended again at the end.
    ''' </summary>
    Private Sub xy_plot()
        buffer(0) = &HFF
        SerialPort1.Write(buffer, 0, 1)
        For i As Integer = 0 To 119
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            X = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            X = X + returnValue * 256
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            Y = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            Y = Y + returnValue * 256

            X = ((X - 2048) / 163.84) 'using scaling of 10* probe i.e. x10
            Y = ((Y - 2048) / 409.6) 'using scaling of  directly coming from probe
            ' RowCount is read before each add; when it reads 1, the current sample becomes the
            ' start point X_0, Y_0.
            sr = DataGridView1.RowCount
            ' While the count is below 90 every sample is kept; after that a sample is kept only
            ' if X <= X_0. For example, with X_0 = 3.2 a later sample at X = 4.0 is dropped and
            ' one at X = 1.5 is kept.
            If sr < 90 Then
                DataGridView1.Rows.Add(New Object() {sr, X, Y})

                series0_table.Rows.Add(New Object() {X, Y})
                If sr = 1 Then
                    X_0 = X
                    Y_0 = Y
                End If
            Else
                If X <= X_0 Then
                    DataGridView1.Rows.Add(New Object() {sr, X, Y})
                    series0_table.Rows.Add(New Object() {X, Y})

                End If
            End If
        Next
        ' Appends the start point once more, numbered with the last sr read, so the line closes;
        ' Button7's wrap to RowCount - 3 lands on the row just before this one.
        DataGridView1.Rows.Add(New Object() {sr, X_0, Y_0})
        series0_table.Rows.Add(New Object() {X_0, Y_0})

        With Chart1.Series(0)
            .Color = Color.Magenta
            .Points.DataBind(series0_table.DefaultView, "X", "Y", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 5
        End With
        ' Series 1 is drawn as points here, the same style Button7 uses later for its six markers.
        With Chart1.Series(1)
            .Color = Color.Maroon
            .Points.DataBind(series1_table.DefaultView, "A", "B", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Point
            .BorderWidth = 2
        End With

    End Sub

    ''' <summary>
    ''' Stores both channels against the same time values, X in series0_table and Y in
    ''' series1_table, and draws them as two lines.
    ''' </summary>
    Private Sub dual_plot()
        buffer(0) = &HFF
        SerialPort1.Write(buffer, 0, 1)
        For i As Integer = 0 To 119
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            X = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            X = X + returnValue * 256
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            Y = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            Y = Y + returnValue * 256

            X = ((X - 2048) / 163.84) 'using scaling of 10* probe i.e. x10
            Y = ((Y - 2048) / 409.6) 'using scaling of  directly coming from probe

            time = i / 12
            series0_table.Rows.Add(New Object() {time, X})
            series1_table.Rows.Add(New Object() {time, Y})
        Next

        With Chart1.Series(0)
            .Color = Color.Magenta
            .Points.DataBind(series0_table.DefaultView, "X", "Y", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 2
        End With

        With Chart1.Series(1)
            .Color = Color.Red
            .Points.DataBind(series1_table.DefaultView, "A", "B", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 2
        End With
        Label1.Visible = False
    End Sub

    ''' <summary>
    ''' Same loop acquisition as xy_plot; afterwards the Timer2 handler stops the timer and enables
    ''' Button7, so this loop stays in DataGridView1 for analysis.
    ''' </summary>
    Private Sub capture_plot()
        buffer(0) = &HFF
        SerialPort1.Write(buffer, 0, 1)
        For i As Integer = 0 To 119
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            X = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            X = X + returnValue * 256
            returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
            Y = returnValue
            returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
            Y = Y + returnValue * 256

            X = ((X - 2048) / 163.84) 'using scaling of 10* probe i.e. x10
            Y = ((Y - 2048) / 409.6) 'using scaling of  directly coming from probe
            sr = DataGridView1.RowCount
            If sr < 90 Then
                DataGridView1.Rows.Add(New Object() {sr, X, Y})

                series0_table.Rows.Add(New Object() {X, Y})
                If sr = 1 Then
                    X_0 = X
                    Y_0 = Y
                End If

            Else
                If X <= X_0 Then
                    DataGridView1.Rows.Add(New Object() {sr, X, Y})
                    series0_table.Rows.Add(New Object() {X, Y})
                End If

            End If
        Next
        DataGridView1.Rows.Add(New Object() {sr, X_0, Y_0})
        series0_table.Rows.Add(New Object() {X_0, Y_0})

        With Chart1.Series(0)
            .Color = Color.Magenta
            .Points.DataBind(series0_table.DefaultView, "X", "Y", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .BorderWidth = 5
        End With
        With Chart1.Series(1)
            .Color = Color.Maroon
            .Points.DataBind(series1_table.DefaultView, "A", "B", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Point
            .BorderWidth = 2
        End With
        ' Reports completion in Label1, where the other plot methods hide Label1.
        Label1.Text = "--DONE--"
    End Sub

    ''' <summary>
    ''' Opens the port named in ComboBox1 only when it is closed; if it is already open, only a
    ''' message box appears. Nothing here catches an exception from Open for a bad or busy port
    ''' name.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If SerialPort1.IsOpen = True Then
            MsgBox("ooooooooo")
        Else
            SerialPort1.PortName = ComboBox1.Text
            SerialPort1.Open()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SerialPort1.Close()
    End Sub

    ''' <summary>
    ''' Polled by Timer1 to show the port state: lime when open, red when closed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If SerialPort1.IsOpen() = True Then
            Panel1.BackColor = Color.Lime
        Else
            Panel1.BackColor = Color.Red
        End If

    End Sub


    ''' <summary>
    ''' Starts a single capture: sets mode 4 and enables Timer2, whose fortieth tick calls
    ''' capture_plot.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Label1.Text = "Capturing...."

        display_capture_signal()

    End Sub

    ''' <summary>
    ''' Turns the captured loop into one results row in DataGridView2. If Label10 holds a single
    ''' space, the row records only Vpp and temperature. Otherwise the code scans the loop for its
    ''' extremes and axis crossings, fills the Ec, Pr and Ps columns, and marks six points on Series
    ''' 1.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim n As Byte

        Dim z, x_top, y_top, x_bottom, y_bottom, x_left, x_right, xbar1, ybar1, xbar, ybar, fx, fy11, fx11, fy, gx, gy11, gx11, gy, y_span, z_calib, Ec, Pr, Ps As Single
        Dim SampleThickness, SampleDiameter As Single
        Dim TempDataTemp As Integer

        ' In the single-space case only S.No., Vpp and temperature are stored, in columns 0 to 2.
        If Label10.Text = " " Then
            sr = DataGridView2.RowCount
            TempDataTemp = temp
            ' Multiplying the label text relies on implicit string-to-number conversion; for
            ' example, "150" gives Vpp 1500.
            Vpp = Label2.Text * 10
            DataGridView2.Rows.Add(New Object() {sr, Vpp, TempDataTemp})
        Else

            ' n steps through the crossing order: 4 waits for Y >= 0, 1 for X <= 0, 2 for Y <= 0
            ' and 3 for X >= 0, then it returns to 4.
            n = 4

            ' The extremes start from the first row, so any later sample can replace them.
            y_top = DataGridView1.Item(2, 0).Value
            y_bottom = DataGridView1.Item(2, 0).Value ' Y-axis smallest
            x_left = DataGridView1.Item(1, 0).Value
            x_right = DataGridView1.Item(1, 0).Value

            ' RowCount - 2 stops before the grid's last row, which the loops in this form treat as
            ' holding no data; the closing duplicate row is included.
            For i As Integer = 0 To DataGridView1.RowCount - 2 'x-top and bottom
                xbar1 = DataGridView1.Item(1, i).Value 'Datagrid1
                ybar1 = DataGridView1.Item(2, i).Value 'Datagrid1

                ' Because of ElseIf, a row that sets a new top is not tested as a new bottom; the
                ' same holds for right and left, and ties go to the later row.
                If ybar1 >= y_top Then
                    x_top = xbar1
                    y_top = ybar1
                ElseIf ybar1 <= y_bottom Then
                    x_bottom = xbar1
                    y_bottom = ybar1
                End If

                If xbar1 >= x_right Then
                    x_right = xbar1
                ElseIf xbar1 <= x_left Then
                    x_left = xbar1
                End If

                ' ====> Taking 1st 4 Points <=====
                If n = 4 Then
                    ' The first row with Y >= 0 is paired with the previous row, and calculate
                    ' gives the X-axis crossing fx.
                    If ybar1 >= 0 Then
                        x2 = xbar1
                        y2 = ybar1

                        ' Row 0 has no previous row, so the code uses the row before the closing
                        ' duplicate, which is the sample just before the start point around the
                        ' loop.
                        If i - 1 < 0 Then
                            x1 = DataGridView1.Item(1, DataGridView1.RowCount - 3).Value
                            y1 = DataGridView1.Item(2, DataGridView1.RowCount - 3).Value
                        Else
                            x1 = DataGridView1.Item(1, i - 1).Value
                            y1 = DataGridView1.Item(2, i - 1).Value
                        End If

                        calculate()

                        fx = x_point
                        fy11 = 0
                        n = 1
                    End If
                ElseIf n = 1 Then
                    ' Next, the first row with X <= 0 gives the Y-axis crossing fy; here i - 1 is
                    ' at least 0 because this state is only reached after an earlier row.
                    If xbar1 <= 0 Then
                        x2 = xbar1
                        y2 = ybar1
                        x1 = DataGridView1.Item(1, i - 1).Value
                        y1 = DataGridView1.Item(2, i - 1).Value

                        calculate()

                        fx11 = 0
                        fy = y_point
                        n = 2
                    End If
                ElseIf n = 2 Then
                    ' Next, Y <= 0 gives the other X-axis crossing, gx.
                    If ybar1 <= 0 Then
                        x2 = xbar1
                        y2 = ybar1
                        x1 = DataGridView1.Item(1, i - 1).Value
                        y1 = DataGridView1.Item(2, i - 1).Value

                        calculate()

                        gx = x_point
                        gy11 = 0
                        n = 3
                    End If
                ElseIf n = 3 Then
                    ' Finally, X >= 0 gives the other Y-axis crossing, gy, and the cycle restarts,
                    ' so later passes round the loop overwrite the earlier crossings.
                    If xbar1 >= 0 Then
                        x2 = xbar1
                        y2 = ybar1
                        x1 = DataGridView1.Item(1, i - 1).Value
                        y1 = DataGridView1.Item(2, i - 1).Value

                        calculate()

                        gx11 = 0
                        gy = y_point
                        n = 4
                    End If
                End If
            Next

            ' xbar is the distance between the two X-axis crossings and ybar the distance between
            ' the two Y-axis crossings; both are halved below.
            xbar = fx - gx

            ybar = fy - gy

            ' Full vertical height of the loop; Ps uses half of it.
            y_span = y_top - y_bottom '(divide by 2 to take as it is in the graph form)

            ' Label14 and Label15 hold thickness and diameter as text, converted implicitly;
            ' non-numeric text throws InvalidCastException.
            SampleThickness = Label14.Text
            SampleDiameter = Label15.Text

            sr = DataGridView2.RowCount

            If sr = 1 Then
                Vpp = Label2.Text * 10
                z = Vpp / (SampleThickness * 2) 'dividing by z as obtained in calibration
                TempDataTemp = temp
            End If
            ' Label17 holds the calibration factor written by Button12.
            z_calib = Label17.Text
            ' Half the crossing distance times the calibration factor per unit thickness. Example:
            ' xbar 4, Label17 100 and thickness 0.1 give 2 × 1000 = 2000.
            Ec = (xbar / 2) * (z_calib / SampleThickness)
            ' Half the Y-crossing distance, scaled by 35 × 0.1 and divided by the disc area 3.14 ×
            ' D² / 4. Example: ybar 2 and diameter 1 give 1 × 3.5 / 0.785 ≈ 4.46.
            Pr = ((ybar / 2) * (35) * (0.1 / (3.14 * (SampleDiameter ^ 2) / 4)))
            ' Applies the same scaling to half the loop height.
            Ps = ((y_span / 2) * (35) * (0.1 / (3.14 * (SampleDiameter ^ 2) / 4)))

            ' With "Voltage", column 1 holds Vpp / (2 × thickness); for example, Vpp 1500 and
            ' thickness 0.1 give 7500. With "Temp", column 1 holds the last temperature read, and
            ' rows with negative Ec are skipped. Any other text adds no row.
            If Label10.Text = "Voltage" Then
                Vpp = Label2.Text * 10
                z = Vpp / (SampleThickness * 2) 'dividing by z as obtained in calibration
                DataGridView2.Rows.Add(New Object() {sr, z, Ec, Pr, Ps})
            ElseIf Label10.Text = "Temp" Then
                TempDataTemp = temp
                If Ec >= 0 Then
                    DataGridView2.Rows.Add(New Object() {sr, TempDataTemp, Ec, Pr, Ps})
                End If
            End If


            ' Adds six markers in loop order: top, the fx crossing, the gy crossing, bottom, the
            ' gx crossing and the fy crossing.
            series1_table.Rows.Add(New Object() {x_top, y_top})
            series1_table.Rows.Add(New Object() {fx, fy11})
            series1_table.Rows.Add(New Object() {gx11, gy})
            series1_table.Rows.Add(New Object() {x_bottom, y_bottom})
            series1_table.Rows.Add(New Object() {gx, gy11})
            series1_table.Rows.Add(New Object() {fx11, fy})

            With Chart1.Series(1)
                .Color = Color.Black
                .Points.DataBind(series1_table.DefaultView, "A", "B", Nothing)
                .ChartType = DataVisualization.Charting.SeriesChartType.Point
                .BorderWidth = 2
            End With
            ' Stays disabled until the next capture_plot run, when Timer2 enables it again, so
            ' each capture yields at most one results row.
            Button7.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Runs a 40-tick cycle while the port is open. Tick 1 reads the status and clears the stored
    ''' data; tick 40 acquires and plots according to x_y_xy_capture, and delay then returns to 0 so
    ''' the next tick starts over.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        '===============> Delay Timer<============

        If SerialPort1.IsOpen() = True Then
            ' While the port is closed the counter does not advance, so the cycle resumes where it
            ' stopped once the port opens again.
            delay = delay + 1 ' Increamenting the  count value
            If delay = 1 Then
                ' After 0xFE the device is read for four bytes: the high-voltage word, then the
                ' temperature word, each with its low byte first.
                buffer(0) = &HFE
                SerialPort1.Write(buffer, 0, 1)
                returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
                high_voltage = returnValue
                returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
                high_voltage = high_voltage + returnValue * 256
                Label2.Text = high_voltage 'NOTE IN VOLT AND NOTE IN VOLTS

                returnValue = SerialPort1.ReadByte    ' Reads the LOWER byte of integer value from the Serial Port
                temp = returnValue
                returnValue = SerialPort1.ReadByte    ' Reads the higher byte of integer value from the Serial Port
                temp = temp + returnValue * 256

                ' Subtracts 328, divides by 1.5411 and then subtracts 200, rounding into the
                ' Integer. Example: raw 636 gives 308 / 1.5411 ≈ 199.9, stored as 200, then 0.
                temp = ((temp - 328) / 1.5411)

                temp = temp - 200

                ' Format returns text that converts straight back to the same Integer value.
                temp = Format(temp, "000")
                Label9.Text = temp
                ' Each acquisition on tick 40 starts from an empty grid and empty tables, which
                ' the RowCount tests in xy_plot and capture_plot depend on.
                DataGridView1.Rows.Clear()
                series0_table.Rows.Clear()
                series1_table.Rows.Clear()

            ElseIf delay = 40 Then
                If x_y_xy_capture = 0 Then
                    x_plot()

                ElseIf x_y_xy_capture = 1 Then
                    y_plot()

                ElseIf x_y_xy_capture = 2 Then
                    xy_plot()

                ElseIf x_y_xy_capture = 3 Then
                    dual_plot()

                ElseIf x_y_xy_capture = 4 Then
                    ' Mode 4 runs once: the timer stops after the capture, and Button7 becomes
                    ' usable.
                    capture_plot()
                    Button7.Enabled = True
                    Timer2.Enabled = False
                End If
                ' The reset applies in every mode, including 4, so a restarted Timer2 begins with
                ' a status read.
                delay = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts continuous X-Y acquisition in mode 2; Timer2 keeps cycling until Button3 stops it.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Label1.Text = "Online...."
        display_xy_signal()
    End Sub
    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        save_file()
    End Sub

    ''' <summary>
    ''' Writes DataGridView2 to a new Excel workbook through COM interop: headers go in row 5 and
    ''' data from row 6 on. Cancelling the dialog returns before Excel is started.
    ''' </summary>
    Private Sub save_file()
        Dim xlWB As Excel.Workbook
        Dim xlApp As Excel.Application
        Dim xlSheet As Excel.Worksheet

        Dim misValue As Object = System.Reflection.Missing.Value
        Dim i As Integer
        Dim j As Integer

        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim fileName As String = SaveFileDialog1.FileName

        xlApp = New Excel.Application
        xlWB = xlApp.Workbooks.Add(misValue)

        xlSheet = xlWB.Sheets("sheet1")

        If Label10.Text = " " Then
            ' Grid row i goes to sheet row i + 6 and column j to sheet column j + 1; RowCount - 2
            ' leaves out the grid's last row, and a null cell value gives Nothing through ?.
            For i = 0 To DataGridView2.RowCount - 2
                For j = 0 To DataGridView2.ColumnCount - 1
                    For k As Integer = 1 To DataGridView2.Columns.Count
                        xlSheet.Cells(5, k) = DataGridView2.Columns(k - 1).HeaderText
                        xlSheet.Cells(i + 6, j + 1) = DataGridView2(j, i).Value?.ToString()
                    Next
                Next
            Next
        Else
            ' In the analysis case, rows 1 to 3 first record diameter, thickness and calibration
            ' factor from the labels.
            xlSheet.Cells(1, 1) = "Sample Diameter(cm) : " + Label15.Text
            xlSheet.Cells(2, 1) = "Sample Thickness(cm) : " + Label14.Text
            xlSheet.Cells(3, 1) = "Z=(Vpp/X) : " + Label17.Text

            For i = 0 To DataGridView2.RowCount - 2
                For j = 0 To DataGridView2.ColumnCount - 1
                    For k As Integer = 1 To DataGridView2.Columns.Count
                        xlSheet.Cells(5, k) = DataGridView2.Columns(k - 1).HeaderText
                        xlSheet.Cells(i + 6, j + 1) = DataGridView2(j, i).Value?.ToString()
                    Next
                Next
            Next
        End If

        ' Saves, closes the workbook and quits Excel before the three references are released.
        xlSheet.SaveAs(fileName)
        xlWB.Close()
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWB)
        releaseObject(xlSheet)
    End Sub

    Private Sub NewExpermentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewExpermentToolStripMenuItem.Click
        Dialog1.Show()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    Private Sub ContactToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactToolStripMenuItem.Click
        ' Opens the address with the system's default handler and then closes this form.
        Dim Url As String = "https://www.labdevice.example/"
        System.Diagnostics.Process.Start(Url)
        Me.Close()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        save_file()
    End Sub

    ''' <summary>
    ''' Clears the results table and Vpp, ready for a new series of Button7 rows.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Vpp = 0
        DataGridView2.Rows.Clear()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dialog2.Show()
    End Sub

    ''' <summary>
    ''' Plots the DataGridView2 results: column 1 on X against column 2 when Label11 shows the Ec
    ''' caption, or columns 3 and 4 as two curves for the Pr/Ps caption. tx1 and tx2 track the
    ''' smallest and largest X, tx3 tracks the largest Y from 0, and the axes are sized from them.
    ''' </summary>
    Sub plot_graph()
        Dim d1 As Single
        Dim d2, d3 As Single
        Dim tx1 As Single
        Dim tx2, tx3 As Single
        tx1 = 10000
        tx2 = 0
        tx3 = 0
        ' Both series are bound to the emptied tables first, so the previous picture disappears
        ' even when the later check rejects the data.
        series0_table.Rows.Clear()
        With Chart1.Series(0)
            .Points.DataBind(series0_table.DefaultView, "X", "Y", Nothing)
            .ChartType = SeriesChartType.Line
            .BorderWidth = 2
        End With
        series1_table.Rows.Clear()
        With Chart1.Series(1)
            .Color = Color.Maroon
            .Points.DataBind(series1_table.DefaultView, "A", "B", Nothing)
            .ChartType = DataVisualization.Charting.SeriesChartType.Point
            .BorderWidth = 2
        End With
        For i As Integer = 0 To DataGridView2.RowCount - 2

            d1 = DataGridView2.Item(1, i).Value
            If d1 > tx2 Then
                tx2 = d1
            End If
            If d1 < tx1 Then
                tx1 = d1
            End If

            ' Label11's text must match these captions exactly, spacing included; otherwise d2 and
            ' d3 keep earlier values and tx3 stays 0.
            If Label11.Text = "Ec (V/cm)" Then
                d2 = DataGridView2.Item(2, i).Value
                If d2 >= tx3 Then
                    tx3 = d2
                End If
            ElseIf Label11.Text = "Pr/Ps (µC / cm ^ 2)" Then
                d2 = DataGridView2.Item(3, i).Value
                d3 = DataGridView2.Item(4, i).Value
                If d3 >= tx3 Then
                    tx3 = d3
                End If
            End If
            ' d3 is added in the Ec case too, but Series 1 is only bound again below for the Pr/Ps
            ' caption.
            series0_table.Rows.Add(New Object() {d1, d2})
            series1_table.Rows.Add(New Object() {d1, d3})
        Next
        ' tx3 stays 0 when no positive Y value was found, which includes an empty grid.
        If tx3 = 0 Then
            MsgBox("data is not available to plot graph")
        Else
            ' Format returns text that is converted back to a number for the axis properties.
            ' Example: X values 100 to 500 give minimum 100, maximum 500, a major interval of 50
            ' and a minor interval of 10.
            With Chart1.ChartAreas(0)
                .AxisX.MinorGrid.Interval = Format(tx2 / 50, "0.00")
                .AxisY.MinorGrid.Interval = Format(tx3 / 50, "0.00")
                .AxisX.Minimum = Format(tx1, "0.0")
                .AxisX.Maximum = Format(tx2, "0.00")
                .AxisY.Minimum = 0
                .AxisY.Maximum = Format(tx3, "0.0000")
                .AxisX.Interval = Format(tx2 / 10, "0.00000")
                .AxisY.Interval = Format(tx3 / 10, "0.0")
                .AxisX.Title = Label10.Text 'X-Axis
                .AxisY.Title = Label11.Text 'Y-Axis
            End With

            With Chart1.Series(0)
                .Points.DataBind(series0_table.DefaultView, "X", "Y", Nothing)
                .ChartType = DataVisualization.Charting.SeriesChartType.Spline
                .BorderWidth = 3
            End With

            If Label11.Text = "Pr/Ps (µC / cm ^ 2)" Then
                With Chart1.Series(1)
                    .Color = Color.Maroon
                    .Points.DataBind(series1_table.DefaultView, "A", "B", Nothing)
                    .ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    .BorderWidth = 3
                End With
            End If
        End If
    End Sub

    Private Sub COMPortToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMPortToolStripMenuItem.Click
        Dialog3.Show()
    End Sub

    ''' <summary>
    ''' Calibrates from the displayed loop: fx and fy both track column 1 and end as the smallest
    ''' and largest X. The span goes to Label16, and Vpp divided by that span goes to Label17, which
    ''' Button7 reads. Example: Label2 100 gives Vpp 1000, and a span of 20.00 gives "050".
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim z As Single
        Dim fx As Single = DataGridView1.Item(1, 0).Value
        Dim fy As Single = DataGridView1.Item(1, 0).Value

        For i As Integer = 0 To DataGridView1.RowCount - 2 'x-top and bottom
            z = DataGridView1.Item(1, i).Value 'Datagrid1
            If z <= fx Then
                fx = z
            End If
            If z >= fy Then
                fy = z
            End If
        Next

        Vpp = Label2.Text * 10
        Label16.Text = Format(fy - fx, "0.00")
        Label17.Text = Format(Vpp / Label16.Text, "000")
        Label1.Text = "Calibrated"
    End Sub

    ''' <summary>
    ''' Stops the acquisition cycle without resetting delay, so a restart continues the count where
    ''' it stopped.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Label1.Text = "Offline...."
        Timer2.Enabled = False
    End Sub

    ''' <summary>
    ''' The two PerformClick calls run Button6's handler twice; both set the same mode, label and
    ''' axes and enable Timer2, which leaves the same state as one click.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button6.PerformClick()
        Button6.PerformClick()
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub
    ''' <summary>
    ''' Opens the help PDF by a relative path, resolved against the current working directory.
    ''' </summary>
    Private Sub SoftwareOperationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftwareOperationToolStripMenuItem.Click
        Process.Start("Resources\PE- Loop.pdf")
    End Sub
End Class
