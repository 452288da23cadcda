''' <summary>
''' Calcoli comuni a ClsPareteTermica e ClsPareteTotale: resistenze superficiali, resistenza totale
''' con le intercapedini d'aria (UNI EN ISO 6946) e parametri dinamici (UNI EN ISO 13786).
''' materiali(0) è lo strato esterno.
''' </summary>
Friend Module CalcoliParete
    ''' <summary>Risultati del calcolo stazionario.</summary>
    Friend Structure RisStaz
        Public Res, ResEst, Spess, MassaSupInt, Cap, SpessFuoriInterc As Double
        Public Bvent As Byte
    End Structure

    ''' <summary>
    ''' Resistenze superficiali per orientamento (invernali ed estive). bEst: 0 lato esterno come
    ''' l'interno (ambiente confinante), 1 aria esterna o terreno, altro: Rse invariata.
    ''' </summary>
    Friend Sub CalcRs(orient As Integer, bEst As Integer, ByRef rsi As Double, ByRef rsiEst As Double, ByRef rse As Double, ByRef rseEst As Double)
        Select Case orient
            Case 0
                rsi = 0.1 : rsiEst = 0.161
            Case -1
                rsi = 0.17 : rsiEst = 0.095
            Case -2
                rsi = 0.1 : rsiEst = 0.161 : rse = 0.17 : rseEst = 0.095
            Case Else
                rsi = 0.13 : rsiEst = 0.125
        End Select
        If orient > -2 Then
            If bEst = 0 Then
                rse = rsi : rseEst = rsiEst
            ElseIf bEst = 1 Then
                rse = 0.04 : rseEst = 0.074
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resistenza totale invernale ed estiva, spessore, massa superficiale, capacità e posizione
    ''' dell'intercapedine ventilata. Le intercapedini debolmente ventilate (500..1500 mm²/m) sono
    ''' interpolate tra i casi non ventilato e ben ventilato; una ben ventilata elimina se stessa
    ''' e gli strati esterni, e la sua resistenza sostituisce la Rse.
    ''' </summary>
    Friend Function Resistenze(materiali As IList(Of ClsMateriale), orient As Integer, rsi As Double, rse As Double, rsiEst As Double, rseEst As Double) As RisStaz
        Dim r As New RisStaz
        Dim resS As Double = rse, resSest As Double = rseEst
        r.Res = rse + rsi
        r.ResEst = rseEst + rsiEst
        For jj As Integer = 1 To materiali.Count
            Dim mC As ClsMateriale = materiali(jj - 1)
            mC.OrientParete = orient
            r.Res += mC.Res
            r.Cap += 0.001 * mC.C * mC.Rho * mC.Spess  'capacità termica areica
            If mC.cat = "INA" Or mC.cat = "LZR" Then
                If mC.Vent = 1 Then 'debolmente ventilata: riclassificata secondo l'area delle aperture
                    If mC.areaVent < 500 Then mC.Vent = 0
                    If mC.areaVent > 1500 Then mC.Vent = 2
                End If
                Select Case mC.Vent
                    Case 0
                        r.ResEst += mC.ResEst
                    Case 1
                        If IntDebVent(resS, resSest, mC, orient) Then r.Bvent = jj
                        If r.Bvent = jj Then
                            r.Res = mC.resDebVent
                            r.ResEst = mC.resDebVentEst
                        ElseIf r.Bvent < jj Then
                            r.Res += mC.resDebVent - mC.Res
                            r.ResEst += mC.resDebVentEst - mC.ResEst
                        End If
                    Case 2
                        r.Bvent = jj
                        r.Res = rsi + mC.Res
                        r.ResEst = rsiEst + mC.ResEst
                        resS = mC.Res
                        resSest = mC.ResEst
                End Select
            Else
                r.ResEst += mC.Res
            End If
            If r.Bvent < jj Then
                resS += mC.Res
                resSest += If(mC.cat = "INA" Or mC.cat = "LZR", mC.ResEst, mC.Res)
            End If
            r.Spess += mC.Spess
            If mC.cat <> "INT" And mC.cat <> "VPT" Then r.MassaSupInt += mC.MassaSup
        Next
        ' spessore dall'esterno fino all'intercapedine ventilata compresa
        For ii As Integer = 0 To r.Bvent - 1
            r.SpessFuoriInterc += materiali(ii).Spess
        Next
        Return r
    End Function

    Private Function IntDebVent(resS As Double, resSest As Double, mat As ClsMateriale, orient As Integer) As Boolean
        Dim ris As Boolean = False
        Dim a As Double = mat.areaVent
        Dim rin As Double = mat.ResInterc(10, orient, 0)
        Dim ruo As Double = mat.ResInterc(10, orient, 2)
        Dim res As Double = resS * ((1500 - a) / 1000 - 1) + rin * (1500 - a) / 1000 + ruo * (a - 500) / 1000
        If res < 0 Then 'più intercapedini debolmente ventilate di seguito
            res = resS * (1500 - a) / 1000 + rin * (1500 - a) / 1000 + ruo * (a - 500) / 1000
            ris = True
        End If
        mat.resDebVent = res
        Dim ind As Integer = If(orient < 1, -1 - orient, orient) 'in estate il flusso si inverte
        rin = mat.ResInterc(27, ind, 0)
        ruo = mat.ResInterc(27, ind, 2)
        res = resSest * ((1500 - a) / 1000 - 1) + rin * (1500 - a) / 1000 + ruo * (a - 500) / 1000
        If res < 0 Then res = resSest * (1500 - a) / 1000 + rin * (1500 - a) / 1000 + ruo * (a - 500) / 1000
        mat.resDebVentEst = res
        Return ris
    End Function

    ''' <summary>Matrice di una resistenza senza massa [[1, -R],[0, 1]].</summary>
    Friend Function MatrRes(R As Double) As ClsMatrCompl
        Dim m As New ClsMatrCompl
        m.Z11.Re = 1 : m.Z12.Re = -R : m.Z22.Re = 1
        Return m
    End Function
End Module

''' <summary>Parametri termici dinamici (UNI EN ISO 13786, periodo 24 h); "Est" = valori estivi.</summary>
Public Class ClsParInerz
    Public Yie, YieEst, Fa, FaEst, Phi, PhiEst, ChiInt, ChiIntEst, ChiEst, ChiEstEst, Yii, YiiEst, Yee, YeeEst As Double

    ''' <summary>Z = Zse·Z(0)·…·Z(n-1)·Zsi, invernale con Matr, estiva con MatrEst per INA/LZR.</summary>
    Friend Sub Calcola(materiali As IList(Of ClsMateriale), U As Double, rsi As Double, rse As Double, rsiEst As Double, rseEst As Double)
        Dim v = Periodo(materiali, U, rsi, rse, False)
        Yie = v(0) : Fa = v(1) : Phi = v(2) : ChiInt = v(3) : ChiEst = v(4) : Yii = v(5) : Yee = v(6)
        v = Periodo(materiali, U, rsiEst, rseEst, True)
        YieEst = v(0) : FaEst = v(1) : PhiEst = v(2) : ChiIntEst = v(3) : ChiEstEst = v(4) : YiiEst = v(5) : YeeEst = v(6)
    End Sub

    Private Shared Function Periodo(materiali As IList(Of ClsMateriale), U As Double, rsi As Double, rse As Double, bEst As Boolean) As Double()
        Dim v(6) As Double
        If U = 0 Then Return v
        Dim z As ClsMatrCompl = MatrRes(rsi)
        For ii As Integer = materiali.Count - 1 To 0 Step -1
            Dim mC = materiali(ii)
            z = ZenvozoUtil.ProdMat(If(bEst And (mC.cat = "INA" Or mC.cat = "LZR"), mC.MatrEst, mC.Matr), z)
        Next
        z = ZenvozoUtil.ProdMat(MatrRes(rse), z)
        Dim m12 As Double = z.Z12.Modulo
        If m12 = 0 Then Return v
        v(0) = 1 / m12
        v(1) = 1 / (m12 * U)
        v(2) = 12 * Math.Atan(z.Z12.Im / z.Z12.Re) / Math.PI
        If z.Z12.Re > 0 Then v(2) += 12
        If z.Z12.Re < 0 And z.Z12.Im > 0 Then v(2) += 24
        v(3) = 86.4 * New ClsCompl(z.Z11.Re - 1, z.Z11.Im).Modulo / m12 / (2 * Math.PI)
        v(4) = 86.4 * New ClsCompl(z.Z22.Re - 1, z.Z22.Im).Modulo / m12 / (2 * Math.PI)
        v(5) = z.Z11.Modulo / m12
        v(6) = z.Z22.Modulo / m12
        Return v
    End Function
End Class
