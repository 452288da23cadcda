' Stores per-IDpar heating settings (Ti, Eta, fuel index, hours) in a sostenib table and computes
' energy and CO2 savings from a change in transmittance. Apri reads one row, and Salva replaces
' it, creating the table if the delete fails. Setting U or DeltaR recomputes U0 and then the
' savings chain. The public fields Te, GWP and GiorniRisc do not trigger that chain, so
' CalcTempoRit must be called after changing them. The fuel index picks CO2 and calorific factors
' from ZenvozoStringhe.combustibili.
Imports it.zenvozo.base

Public Class ClsSostenib
    Private mU As Double
    Private mDeltaR As Double
    Public Te As Double
    Public GWP As Double
    Public Ti As Double = 20
    Public Eta As Double = 0.8
    Private mIndCombust As Integer = -1
    Private mCO2 As Double
    Private mPotCal As Double
    Public GiorniRisc As Integer
    Public OreRisc As Integer = 24

    ' campi calcolati
    Private mU0 As Double
    Private mRispEnergia As Double
    Private mRispCO2 As Double
    Private mTempoRit As Double
    ''' <summary>
    ''' The copy keeps only Ti, Eta, the fuel index and OreRisc. U, DeltaR, Te, GWP and GiorniRisc
    ''' stay at zero, and no computed value is derived until U or DeltaR is set.
    ''' </summary>
    Public Function Clone() As ClsSostenib
        Return New ClsSostenib With {.Ti = Ti, .Eta = Eta, .IndCombust = mIndCombust, .OreRisc = OreRisc}
    End Function

    Public Sub Apri(cnn As IDbConnection, IDpar As Integer)
        Dim strSQL As String = String.Format("SELECT * FROM sostenib WHERE IDpar={0}", IDpar)
        Dim cmd As IDbCommand = cnn.CreateCommand : cmd.CommandText = strSQL
        Dim dr As IDataReader
        Try
            ' Any failure opening the reader, such as a missing table, leaves the current values
            ' untouched.
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            ' può darsi che manchi la tabella sostenib
            Exit Sub
        End Try

        ' Only the first matching row is read; with no row, the values stay as they were.
        If dr.Read() Then Apri(dr)

        dr.Close()
    End Sub

    Private Sub Apri(dr As IDataReader)
        Ti = dr!Ti
        Eta = dr!eta
        ' This goes through the property, so mCO2 and mPotCal follow the stored index.
        IndCombust = dr!indCombust
        OreRisc = dr!oreRisc
    End Sub

    Public Sub Salva(cnn As OleDb.OleDbConnection, IDpar As Integer)
        Dim cmd As New OleDb.OleDbCommand("", cnn)

        Try
            ' If the delete throws, the table is taken as missing and created, so the insert below
            ' runs on a new empty table.
            cmd.CommandText = String.Format("DELETE FROM sostenib WHERE IDpar={0}", IDpar)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTab(cnn)
        End Try

        cmd.CommandText = String.Format("INSERT INTO sostenib (IDpar, Ti, eta,indCombust, oreRisc) VALUES ({0},{1}, {2},{3}, {4})",
                                        IDpar, ZenvozoUtil.VirgPunto(Ti.ToString),
                                        ZenvozoUtil.VirgPunto(Eta.ToString),
                                        IndCombust,
                                        OreRisc)

        cmd.ExecuteNonQuery()
    End Sub


    Private Sub CreaTab(cnn As OleDb.OleDbConnection)
        Dim strSQL As String = "CREATE TABLE sostenib (
        IDpar INT DEFAULT 0,
        Ti DOUBLE DEFAULT 20, 
        eta DOUBLE DEFAULT 0.8,
        indCombust INTEGER DEFAULT 0,
        oreRisc INTEGER DEFAULT 24)"
        Dim cmd As New OleDb.OleDbCommand(strSQL, cnn)
        cmd.ExecuteNonQuery()
    End Sub

    Public Property IndCombust As Integer
        Get
            Return mIndCombust
        End Get
        Set(value As Integer)
            ' Out-of-range values, including the default -1, are still stored, but mCO2 and
            ' mPotCal keep their previous values.
            mIndCombust = value
            If mIndCombust >= 0 And mIndCombust < ZenvozoStringhe.combustibili.Count Then
                mCO2 = ZenvozoStringhe.combustibili(mIndCombust).Item2
                mPotCal = ZenvozoStringhe.combustibili(mIndCombust).Item3
            End If
        End Set
    End Property

    Public Property U As Double
        Get
            Return mU
        End Get
        Set(value As Double)
            mU = value
            CalcU0()
        End Set
    End Property
    Public Property DeltaR As Double
        Get
            Return mDeltaR
        End Get
        Set(value As Double)
            mDeltaR = value
            CalcU0()
        End Set
    End Property

    Public ReadOnly Property U0 As Double
        Get
            Return mU0
        End Get
    End Property

    Public ReadOnly Property RispEnergia As Double
        Get
            Return mRispEnergia
        End Get
    End Property

    Public ReadOnly Property RispCO2 As Double
        Get
            Return mRispCO2
        End Get
    End Property
    Public ReadOnly Property TempoRit As Double
        Get
            Return mTempoRit
        End Get
    End Property

    Private Sub CalcU0()
        If U = 0 Then
            mU0 = 0
        Else
            ' R is the resistance 1/U minus DeltaR; for example, U=0.5 and DeltaR=1 give R=1 and
            ' U0=1. U=0 or R=0 yields U0=0 instead of dividing by zero.
            Dim R As Double = 1 / U - DeltaR
            If R = 0 Then
                mU0 = 0
            Else
                mU0 = 1 / R
            End If
        End If

        CalcTempoRit()
    End Sub
    Public Sub CalcTempoRit()

        ' Example: U0-U=0.5, Ti-Te=20, 100 days, 24 hours and Eta 0.8 give 0.5*20*100*24/800 = 30.
        mRispEnergia = (mU0 - U) * (Ti - Te) * GiorniRisc * OreRisc / (1000 * Eta)
        ' This scales the energy saving by the fuel's CO2 factor and divides by 1000; if no valid
        ' fuel index was ever set, the factor is zero.
        mRispCO2 = mRispEnergia * mCO2 / 1000

        mTempoRit = GWP / mRispCO2

    End Sub
End Class
