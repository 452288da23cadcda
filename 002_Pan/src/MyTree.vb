''' <summary>
''' Nodes with an Enabled flag are drawn black or gray, and the tree drops left-button-down messages
''' aimed at a disabled node so a click cannot select it.
''' </summary>
Class MyNode
    Inherits TreeNode
    Public Sub New(ByVal text As String)
        MyBase.New()
        Me.Text = text


    End Sub
    Public Property Enabled As Boolean
        Set(value As Boolean)
            _Enabled = value
            If (value = True) Then
                ForeColor = Drawing.Color.Black
            Else
                ForeColor = Drawing.Color.Gray
            End If
        End Set
        Get
            Return _Enabled
        End Get
    End Property
    Private _Enabled As Boolean
End Class
Class MyTree
    Inherits TreeView
    Public Sub New()
        MyBase.New()

    End Sub
    Protected Overloads Overrides Sub WndProc(ByRef m As Message)
        ' 513 is WM_LBUTTONDOWN; its LParam packs the client x in the low word and y in the high
        ' word.
        If (m.Msg = 513) Then
            Dim l As Integer = m.LParam.ToInt32
            Dim LWord As UInt16 = CUShort(l And &HFFFF)
            Dim HWord As UInt16 = CUShort(l >> 16)

            Dim MNode As MyNode = TryCast(HitTest(LWord, HWord).Node, MyNode)
            If Not MNode Is Nothing Then
                If MNode.Enabled = False Then
                    ' Skipping the base handler swallows the click.
                    Return
                End If
            End If
        End If
        MyBase.WndProc(m)
    End Sub
End Class
