''' <summary>
''' Graph: the quantity plot_graph puts on the Y axis, written to Form1.Label11 in the exact text it
''' compares.
''' </summary>
Public Class Dialog2

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RadioButton1.Checked = Form1.Label11.Text = RadioButton1.Text
        RadioButton2.Checked = Form1.Label11.Text = RadioButton2.Text
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Form1.Label11.Text = If(RadioButton2.Checked, RadioButton2.Text, RadioButton1.Text)
        Form1.plot_graph()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
