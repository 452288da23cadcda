''' <summary>Due punti della curva c(T) con la stessa temperatura: quale tenere.</summary>
Public Class frmTdoppia
    Inherits Form

    ''' <summary>0 tiene il primo punto, 1 il secondo.</summary>
    Public scelta As Integer
    ''' <summary>
    ''' Public so that the caller can write the temperature and the two points' values into them
    ''' before showing the form. Each name declared with As New gets its own Label.
    ''' </summary>
    Public ReadOnly lblT, lblCp0, lblCpDec0, lblCP1, lblCpDec1 As New Label With {.AutoSize = True}

    Sub New()
        Text = "Temperatura ripetuta"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(380, 170)
        ' Column 0 holds the captions, column 1 the first point and column 2 the second, so each
        ' button in row 4 sits under the point it keeps.
        Dim tbl As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 3, .Padding = New Padding(10)}
        tbl.Controls.Add(New Label With {.Text = "T [°C]", .AutoSize = True}, 0, 0)
        tbl.Controls.Add(lblT, 1, 0)
        tbl.Controls.Add(New Label With {.Text = "", .AutoSize = True}, 0, 1)
        tbl.Controls.Add(New Label With {.Text = "Primo punto", .AutoSize = True}, 1, 1)
        tbl.Controls.Add(New Label With {.Text = "Secondo punto", .AutoSize = True}, 2, 1)
        tbl.Controls.Add(New Label With {.Text = "Cp [kJ/kgK]", .AutoSize = True}, 0, 2)
        tbl.Controls.Add(lblCp0, 1, 2)
        tbl.Controls.Add(lblCP1, 2, 2)
        tbl.Controls.Add(New Label With {.Text = "Cp in discesa", .AutoSize = True}, 0, 3)
        tbl.Controls.Add(lblCpDec0, 1, 3)
        tbl.Controls.Add(lblCpDec1, 2, 3)
        Dim btn0 As New Button With {.Text = "Tieni il primo", .AutoSize = True}
        Dim btn1 As New Button With {.Text = "Tieni il secondo", .AutoSize = True}
        AddHandler btn0.Click, Sub() Scegli(0)
        AddHandler btn1.Click, Sub() Scegli(1)
        tbl.Controls.Add(btn0, 1, 4)
        tbl.Controls.Add(btn1, 2, 4)
        Controls.Add(tbl)
    End Sub

    ''' <summary>
    ''' DialogResult is not set, so a modal caller must read scelta. Closing from the title bar
    ''' leaves scelta unchanged, which is 0 on a new form and keeps the first point.
    ''' </summary>
    Private Sub Scegli(n As Integer)
        scelta = n
        Close()
    End Sub
End Class
