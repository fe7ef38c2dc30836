' The start: a host form that shows a SuperClock, as a program that uses the panel would.
' Arguments, both optional: Clock_Type (Analog or Digital), then Clock_Size (Large, Medium or Small).
Public Module Program

    Public Sub Main(ByVal args As String())
        Application.Run(BuatForm(args))
    End Sub

    Public Function BuatForm(ByVal args As String()) As Form
        Dim form As New Form()
        Dim clock As New ClassLibrary11.SuperClock()
        If args.Length > 0 Then
            clock.Clock_Type = [Enum].Parse(GetType(ClassLibrary11.SuperClock.JenisJam), args(0), True)
        End If
        If args.Length > 1 Then
            clock.Clock_Size = [Enum].Parse(GetType(ClassLibrary11.SuperClock.UkuranJam), args(1), True)
        End If
        form.Text = "SuperClock"
        form.AutoSize = True
        form.AutoSizeMode = AutoSizeMode.GrowAndShrink
        form.Controls.Add(clock)
        Return form
    End Function

End Module
