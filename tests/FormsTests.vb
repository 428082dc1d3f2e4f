''' <summary>
''' Checks the main window and the menu dialogs by acting on the program's own forms through Run,
''' which executes each block on the program's UI thread. Every test shares the one Main window, and
''' tests run one at a time. Values a test changes stay for the tests after it, which is why the
''' port test writes COM15 back into the box.
''' </summary>
Public Class FormsTests

    <Fact>
    Sub MainWindowOpensWithItsChartBound()
        Run(Sub()
                ' Main must be the first open form, the window My.Application.Run showed at start.
                Assert.Same(Main, Application.OpenForms(0))
                Assert.Equal("PEL-01", Main.Text)
                ' Other tests move the axes: Form1_Load is looked at in a window of its own.
                Using form As New Form1
                    form.Show()
                    Assert.Equal(-20, form.Chart1.ChartAreas(0).AxisX.Minimum)
                    Assert.Equal(10, form.Chart1.ChartAreas(0).AxisY.Maximum)
                    Assert.Equal(2, form.Chart1.Series.Count)
                    Assert.Equal(1, form.Chart1.Series(0).Points.Count)
                    Assert.Equal("COM15", form.ComboBox1.Text)
                    Assert.False(form.Button7.Enabled)
                End Using
            End Sub)
    End Sub

    <Fact>
    Sub NewExperimentWritesTheSampleAndTypeAndRefusesANonNumber()
        ' Sets a known start, thickness 0.16 and type Voltage, so the dialog opened next must show
        ' those values.
        NewExperiment("0.16", "1.05", 1)
        ' The click must return with Dialog1 still open, or the next Run could not find it. This
        ' holds while the menu shows the dialog without waiting for it to close.
        Run(Sub() Main.NewExpermentToolStripMenuItem.PerformClick())
        Dim dialog As Dialog1 = Run(Function() Application.OpenForms.OfType(Of Dialog1).Single())
        Run(Sub()
                Assert.Equal("0.16", dialog.TextBox1.Text)
                Assert.True(dialog.RadioButton1.Checked)
                dialog.TextBox1.Text = "0.2 cm"
            End Sub)
        ' "0.2 cm" makes IsNumeric false, so OK opens a message box. Answer clicks from outside
        ' the UI thread, closes the box and returns its text.
        Assert.Equal("Sample thickness and diameter must be numbers", Answer(dialog.OK_Button))
        Run(Sub()
                ' After the refusal the dialog is still visible and Label14 still holds the old
                ' thickness.
                Assert.True(dialog.Visible)
                Assert.Equal("0.16", Main.Label14.Text)
                dialog.TextBox1.Text = "0.2"
                dialog.TextBox2.Text = "1.1"
                dialog.RadioButton2.Checked = True
                dialog.OK_Button.PerformClick()
                Assert.Equal({"0.2", "1.1", "Temp"}, {Main.Label14.Text, Main.Label15.Text, Main.Label10.Text})
                Assert.False(dialog.Visible)
            End Sub)
        ' Type 3 checks RadioButton3, which takes the Else branch and writes a single space.
        NewExperiment("0.16", "1.05", 3)
        Assert.Equal(" ", Run(Function() Main.Label10.Text))
    End Sub

    <Fact>
    Sub ComPortPutsThePickedPortInTheBox()
        Run(Sub()
                Main.COMPortToolStripMenuItem.PerformClick()
                Dim dialog As Dialog3 = Application.OpenForms.OfType(Of Dialog3).Single()
                Assert.Equal(IO.Ports.SerialPort.GetPortNames(), dialog.ListBox1.Items.Cast(Of String)())
                ' Picks the last listed port, which Dialog3 copies into ComboBox1 on OK.
                dialog.ListBox1.SelectedIndex = dialog.ListBox1.Items.Count - 1
                Dim picked As String = dialog.ListBox1.SelectedItem
                dialog.OK_Button.PerformClick()
                Assert.Equal(picked, Main.ComboBox1.Text)
                ' Puts the default port name back, since Reconnect connects with the name in the
                ' box.
                Main.ComboBox1.Text = "COM15"
            End Sub)
    End Sub

    <Fact>
    Sub AboutShowsTheProductAndVersion()
        Run(Sub()
                Main.AboutToolStripMenuItem.PerformClick()
                Dim about As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1).Single()
                Assert.Equal("PEL-01", about.LabelProductName.Text)
                Assert.Equal("Version 1.0.0.0", about.LabelVersion.Text)
                about.OKButton.PerformClick()
            End Sub)
    End Sub
End Class
