''' <summary>
''' Lets the user pick one of seventeen labels and turns that pick into three public values: orient,
''' bSupI and bSupE. A single click handler serves all seventeen labels. It matches each label's Tag
''' against e_Posizione, sets the three fields and closes the form with DialogResult OK, so whoever
''' showed the form reads the fields afterwards.
''' </summary>
Public Class FrmPosiz

    ''' <summary>
    ''' Set to 1, 0, -1 or -2 by the clicked label; on a fresh form it stays 0 if no case matches.
    ''' </summary>
    Public orient As Integer
    ''' <summary>
    ''' bSupI is only ever set to 0 or 1, and bSupE to 0 through 4.
    ''' </summary>
    Public bSupE, bSupI As Byte

    Public Sub New()
        InitializeComponent()
        ' Called after InitializeComponent, so the form's controls already exist when Prog.ColForm
        ' receives it.
        Prog.ColForm(Me)
    End Sub
    Private Sub lblPos_Click(sender As Object, e As EventArgs) Handles _
                lblPos1.Click, _
                lblPos2.Click, _
                lblPos3.Click, _
                lblPos4.Click, _
                lblPos5.Click, _
                lblPos6.Click, _
                lblPos7.Click, _
                lblPos8.Click, _
                lblPos9.Click, _
                lblPos10.Click, _
                lblPos11.Click, _
                lblPos12.Click, _
                lblPos13.Click, _
                lblPos14.Click, _
                lblPos15.Click, _
                lblPos16.Click, _
                lblPos17.Click
        ' CByte throws if a Tag is not a number within 0-255. A Tag that matches no case sets
        ' nothing, yet the form still returns OK.
        Select Case CByte(CType(sender, Label).Tag)
            Case e_Posizione.p1
                orient = 1
                bSupI = 0 : bSupE = 0
            Case e_Posizione.p2
                orient = 1
                bSupI = 0 : bSupE = 1
            Case e_Posizione.p3
                orient = 1
                bSupI = 0 : bSupE = 2
            Case e_Posizione.p4
                orient = 1
                bSupI = 0 : bSupE = 4
            Case e_Posizione.p5
                orient = 1
                bSupI = 1 : bSupE = 2
            Case e_Posizione.p6
                orient = 1
                bSupI = 1 : bSupE = 4
            Case e_Posizione.p7
                orient = 0
                bSupI = 0 : bSupE = 1
            Case e_Posizione.p8
                orient = 0
                bSupI = 0 : bSupE = 4
            Case e_Posizione.p9
                orient = 0
                bSupI = 1 : bSupE = 4
            Case e_Posizione.p10
                orient = -1
                bSupI = 0 : bSupE = 1
            Case e_Posizione.p11
                orient = -1
                bSupI = 0 : bSupE = 2
            Case e_Posizione.p12
                orient = -1
                bSupI = 0 : bSupE = 3
            Case e_Posizione.p13
                orient = -1
                bSupI = 0 : bSupE = 4
            Case e_Posizione.p14
                orient = -1
                bSupI = 1 : bSupE = 2
            Case e_Posizione.p15
                orient = -1
                bSupI = 1 : bSupE = 3
            Case e_Posizione.p16
                orient = -1
                bSupI = 1 : bSupE = 4
            Case e_Posizione.p17
                ' p17 is the only choice with orient -2; its support values equal those of p1.
                orient = -2
                bSupI = 0 : bSupE = 0
        End Select
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
