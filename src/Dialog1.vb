''' <summary>
''' New Experiment: sample thickness (Form1.Label14), diameter (Form1.Label15) and the experiment
''' type that Record and plot_graph read from Form1.Label10 ("Voltage", "Temp" or " ").
''' </summary>
Public Class Dialog1

    ''' <summary>
    ''' Loads the values last accepted from Form1's labels, so reopening the dialog shows the
    ''' current sample and type.
    ''' </summary>
    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Form1.Label14.Text
        TextBox2.Text = Form1.Label15.Text
        ' Each button is set by an exact text match, so a Label10 value other than the three
        ' leaves all three unchecked.
        RadioButton1.Checked = Form1.Label10.Text = "Voltage"
        RadioButton2.Checked = Form1.Label10.Text = "Temp"
        RadioButton3.Checked = Form1.Label10.Text = " "
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Both fields are checked before either label is written, so a refused OK changes nothing
        ' and leaves the dialog open.
        If Not IsNumeric(TextBox1.Text) OrElse Not IsNumeric(TextBox2.Text) Then
            MsgBox("Sample thickness and diameter must be numbers")
            Exit Sub
        End If
        Form1.Label14.Text = TextBox1.Text
        Form1.Label15.Text = TextBox2.Text
        If RadioButton1.Checked Then
            Form1.Label10.Text = "Voltage"
        ElseIf RadioButton2.Checked Then
            Form1.Label10.Text = "Temp"
        Else
            Form1.Label10.Text = " "
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
