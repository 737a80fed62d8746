''' <summary>
''' Tests for specialpicbox. Each test builds a box and passes it to Shown, which puts it on a
''' visible form and records every CheckStateChange it raises in Heard. The test then finds the
''' box's child controls by name and checks them. Click raises a child's click event the way a user
''' click would. The tests cover the picture, the Block caption, colour toggling, event order and
''' how Number is split at bars.
''' </summary>
Public Class SpecialpicboxTests
    ''' <summary>
    ''' Each entry is "state key", as CheckStateChange reported it. xUnit makes a new instance for
    ''' each test, so the list starts empty every time.
    ''' </summary>
    Private ReadOnly Heard As New List(Of String)

    ' Puts the box on a shown form, as the example does, and lets it paint.
    Private Function Shown(ByVal box As BelraLio.specialpicbox) As BelraLio.specialpicbox
        Dim host As New Form
        host.Controls.Add(box)
        AddHandler box.CheckStateChange, Sub(state, key) Heard.Add(state & " " & key)
        host.Show()
        ' Pumps pending window messages so the form finishes showing and painting before any
        ' assertion.
        Application.DoEvents()
        Return box
    End Function

    Private Function Part(ByVal box As BelraLio.specialpicbox, ByVal name As String) As Control
        ' Finds a direct child by its Name through the string indexer of ControlCollection, which
        ' gives Nothing when no child has that name.
        Return box.Controls(name)
    End Function

    Private Sub Click(ByVal target As Control)
        ' OnClick is protected on Control, so it is called through reflection to raise Click
        ' without mouse input.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub NewControlHasPictureAndBlockCheckbox()
        Dim box = Shown(New BelraLio.specialpicbox())
        Assert.NotNull(CType(Part(box, "PictureBox1"), PictureBox).Image)
        Assert.Equal("Block", Part(box, "checkbox").Text)
    End Sub

    <Fact>
    Public Sub NewWithNumberHasPartsAndSplitsNumber()
        Dim box = Shown(New BelraLio.specialpicbox("5|A"))
        Assert.NotNull(CType(Part(box, "PictureBox1"), PictureBox).Image)
        Assert.Equal("Block", Part(box, "checkbox").Text)
        ' "5|A" is stored as "5", newline, "A", newline, so each part ends with a line break.
        Assert.Equal("5" & vbNewLine & "A" & vbNewLine, box.Number)
    End Sub

    <Theory>
    <InlineData("checkbox")>
    <InlineData("PictureBox1")>
    Public Sub ClickTogglesBlockPaintsAndTellsHost(ByVal clicked As String)
        Dim box = Shown(New BelraLio.specialpicbox() With {.KeyCon = 4})
        Dim picture = Part(box, "PictureBox1")
        Click(Part(box, clicked))
        Assert.Equal(Color.Red, picture.BackColor)
        Click(Part(box, clicked))
        Assert.Equal(Color.Wheat, picture.BackColor)
        ' The first click reports True and the second reports False, both with KeyCon 4.
        Assert.Equal({"True 4", "False 4"}, Heard)
    End Sub

    <Theory>
    <InlineData("|AB", vbNewLine & "AB" & vbNewLine)>
    <InlineData("7", "7")>
    Public Sub NumberSplitsAtBarIntoLines(ByVal given As String, ByVal stored As String)
        Dim box = Shown(New BelraLio.specialpicbox() With {.Number = given})
        Assert.Equal(stored, box.Number)
    End Sub

    <Fact>
    Public Sub ToolboxBitmapResolves()
        Dim toolbox = CType(Attribute.GetCustomAttribute(GetType(BelraLio.specialpicbox), GetType(ToolboxBitmapAttribute)), ToolboxBitmapAttribute)
        Assert.NotNull(toolbox.GetImage(GetType(BelraLio.specialpicbox)))
    End Sub
End Class
