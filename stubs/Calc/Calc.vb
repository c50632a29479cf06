' Stand-in for Calc.exe, the calculator installed beside the program: a plain window.
Imports System.Windows.Forms

Module Calc
    Sub Main()
        Dim frm As New Form
        frm.Text = "Calculadora"
        frm.ClientSize = New System.Drawing.Size(240, 80)
        frm.Controls.Add(New Label With {.Text = "Calculadora", .Dock = DockStyle.Fill})
        Application.Run(frm)
    End Sub
End Module
