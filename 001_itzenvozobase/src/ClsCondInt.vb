''' <summary>
''' Condizioni interne orarie per la verifica igrometrica oraria (ClsGlaserOra): le stesse tre regole
''' di ClsCondSup applicate ora per ora.
''' </summary>
Public Class ClsCondInt
    ''' <summary>Resistenza superficiale interna [m²K/W].</summary>
    Public ResInt As Double = 0.25
    Public ValMax As Double
    Public ValMin As Double
    ''' <summary>0 classe di concentrazione, 1 temperatura e umidità fisse, 2 produzione di vapore.</summary>
    Public TipoCondInt As Byte = 0
    Public IndClass As Byte = 3
    ''' <summary>Temperatura interna di progetto [°C] e umidità relativa fissa (frazione).</summary>
    Public Tfix As Double = 20
    Public UrFix As Double = 0.65
    ''' <summary>Ricambio d'aria [1/h], volume [m³], produzione di vapore [kg/h].</summary>
    Public RicAria As Double = 0.5
    Public Vol As Double
    Public G As Double

    ''' <summary>Temperatura interna: Tfix con il riscaldamento acceso (mai sotto quella esterna), altrimenti quella esterna.</summary>
    Public Function Temp(Te As Double, bRisc As Byte) As Double
        Return If(bRisc = 1, Math.Max(Tfix, Te), Te)
    End Function

    ''' <summary>Pressione di vapore interna [Pa] con la temperatura esterna Te e la pressione esterna Pe.</summary>
    Public Function Press(Te As Double, Pe As Double, bRisc As Byte) As Double
        Select Case TipoCondInt
            Case 1
                Return UrFix * PressSat(Temp(Te, bRisc))
            Case 2
                If RicAria * Vol <= 0 Then Return Pe
                Return Pe + 462 * ((Temp(Te, bRisc) + Te) / 2 + 273) * G / (RicAria * Vol)
            Case Else
                Dim dpMax As Double = 1.1 * 270 * IndClass
                Return Pe + If(Te <= 0, dpMax, If(Te >= 20, 0, dpMax * (20 - Te) / 20))
        End Select
    End Function

    ''' <summary>Umidità relativa (frazione) alla temperatura T e pressione di vapore Pv.</summary>
    Public Function Ur(T As Double, Pv As Double) As Double
        Return Pv / PressSat(T)
    End Function
End Class
