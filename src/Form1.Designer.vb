<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblAddress As Label
    Friend WithEvents txtAddress As TextBox
    Friend WithEvents lblPort As Label
    Friend WithEvents txtPort As TextBox
    Friend WithEvents btnStart As Button
    Friend WithEvents btnStop As Button
    Friend WithEvents lblStatus As Label
    Friend WithEvents rtbLog As RichTextBox
    Friend WithEvents lblMachine As Label
    Friend WithEvents txtMachine As TextBox
    Friend WithEvents lblCommKey As Label
    Friend WithEvents txtCommKey As TextBox

    Private Sub InitializeComponent()
        lblAddress = New Label With {.Text = "Address"}
        txtAddress = New TextBox With {.Text = "127.0.0.1"}
        lblPort = New Label With {.Text = "Port"}
        txtPort = New TextBox With {.Text = "8080"}
        lblMachine = New Label With {.Text = "Machine"}
        txtMachine = New TextBox With {.Text = "1"}
        lblCommKey = New Label With {.Text = "Comm key"}
        txtCommKey = New TextBox With {.Text = "0"}
        btnStart = New Button With {.Text = "Start"}
        btnStop = New Button With {.Text = "Stop"}
        lblStatus = New Label With {.Text = "Stopped"}
        rtbLog = New RichTextBox With {.Dock = DockStyle.Bottom}
        Controls.AddRange({lblAddress, txtAddress, lblPort, txtPort, lblMachine, txtMachine, lblCommKey, txtCommKey, btnStart, btnStop, lblStatus, rtbLog})
        For i = 0 To 10
            Controls(i).Location = New Drawing.Point(12 + (i Mod 2) * 110, 12 + (i \ 2) * 26)
        Next
    End Sub
End Class
