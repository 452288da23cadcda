' After the base activation runs, this computes a trailing 24-value average of hourly temperatures
' when the climate is ClsClimaOra, and otherwise removes tpAnno.
Imports it.zenvozo.base

Public Class FrmClimaOraPan

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

    Public Overrides Sub FrmClimaOra_Activated(sender As Object, e As EventArgs)
        MyBase.FrmClimaOra_Activated(sender, e)
        If TypeOf Prog.Clima Is ClsClimaOra Then
            Dim cl = DirectCast(Prog.Clima, ClsClimaOra)
            ' Element i averages TeOra from max(0,i-23) to i, so i=5 averages 6 values and i=30
            ' averages 24.
            y_ora_tempAvg = cl.TeOra.Select(Function(value, i) cl.TeOra.Skip(Math.Max(0, i - 23)).Take(i - Math.Max(0, i - 23) + 1).Average()).ToArray()
        Else
            Me.TabControl1.TabPages.Remove(Me.tpAnno)
        End If
    End Sub

End Class
