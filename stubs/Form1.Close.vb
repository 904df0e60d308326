' Stand-in for Form.Close on Form1, compiled into the program only where it is built off Windows:
' Mono's WinForms ignores Close on a disabled form, and laden disables Form1 for an unattended run,
' which then never closes. Mono also makes Form1 the owner of the notice that laden shows, and on
' closing hides that box without ending it, so the unattended run would wait for a click that no
' one can give. Windows closes a disabled form and ends the windows that a closed window owns, and
' so does this Close.
Partial Class Form1

    Public Shadows Sub Close()
        Enabled = True
        For Each besessen As System.Windows.Forms.Form In OwnedForms
            besessen.Close()
        Next
        MyBase.Close()
    End Sub

End Class
