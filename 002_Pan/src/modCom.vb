' Makes a form an MDI child of FrmMainPan, sizes it with MisuraInt, then applies Prog.ColForm and
' InitFormFiglio.
Imports it.zenvozo.base
Imports it.zenvozo.progetti
Imports it.zenvozo.utility

Module modCom
    Public Sub Inizializza(ByRef frm As Form)
        frm.MdiParent = FrmMainPan
        frm.Size = FrmMainPan.MisuraInt()

        Prog.ColForm(frm)
        ZenvozoForm.InitFormFiglio(frm)
    End Sub

End Module
