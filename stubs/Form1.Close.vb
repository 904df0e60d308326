' Stand-in for Form.Close on Form1, compiled into the program only where it is built off Windows:
' Mono's WinForms ignores Close on a disabled form, and laden disables Form1 for an unattended run,
' which then never closes. Windows closes a disabled form, and so does this Close.
Partial Class Form1

    Public Shadows Sub Close()
        Enabled = True
        MyBase.Close()
    End Sub

End Class
