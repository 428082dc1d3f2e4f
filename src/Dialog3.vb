Imports System.IO.Ports
''' <summary>
''' COM Port: lists the serial ports of this computer; the one picked goes into Form1.ComboBox1, the
''' port Connect opens.
''' </summary>
Public Class Dialog3

    Private Sub Dialog3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.Items.AddRange(SerialPort.GetPortNames())
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ListBox1.SelectedItem IsNot Nothing Then
            Form1.ComboBox1.Text = ListBox1.SelectedItem
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
