' A host form with four boxes side by side; its title shows the last CheckStateChange it heard.
Module Example
    Private ReadOnly Host As New Form With {.Text = "specialpicbox example"}

    Sub Main()
        Dim boxes() As BelraLio.specialpicbox = {New BelraLio.specialpicbox With {.Number = "1"},
            New BelraLio.specialpicbox With {.Number = "12|AB"}, New BelraLio.specialpicbox With {.Number = "7"},
            New BelraLio.specialpicbox("5|A")}
        For i As Integer = 0 To UBound(boxes)
            boxes(i).KeyCon = i + 1
            boxes(i).Left = i * 60
            AddHandler boxes(i).CheckStateChange, AddressOf Box_CheckStateChange
            Host.Controls.Add(boxes(i))
        Next
        Application.Run(Host)
    End Sub

    Private Sub Box_CheckStateChange(ByVal MyState As Boolean, ByVal MyKeyCon As Integer)
        Host.Text = "KeyCon " & MyKeyCon & ": " & MyState
    End Sub
End Module
