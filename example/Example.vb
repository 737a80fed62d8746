' A host form with three boxes side by side; its title shows the last CheckStateChange it heard.
Module Example
    Private ReadOnly Host As New Form With {.Text = "specialpicbox example"}

    Sub Main()
        Dim numbers() As String = {"1", "12|AB", "7"}
        For i As Integer = 0 To 2
            Dim box As New BelraLio.specialpicbox With {.Number = numbers(i), .KeyCon = i + 1, .Left = i * 60}
            AddHandler box.CheckStateChange, AddressOf Box_CheckStateChange
            Host.Controls.Add(box)
        Next
        Application.Run(Host)
    End Sub

    Private Sub Box_CheckStateChange(ByVal MyState As Boolean, ByVal MyKeyCon As Integer)
        Host.Text = "KeyCon " & MyKeyCon & ": " & MyState
    End Sub
End Module
