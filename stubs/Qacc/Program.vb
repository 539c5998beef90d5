' Stand-in for the installed shop program: shows a window with its name and file version.
Imports System.Windows.Forms

Module Program
    Sub Main()
        Dim version As String = Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly().Location).FileVersion
        Dim window As New Form With {.Text = "Qacc " & version}
        window.Controls.Add(New Label With {.Text = "Qacc " & version, .AutoSize = True})
        Application.Run(window)
    End Sub
End Module
