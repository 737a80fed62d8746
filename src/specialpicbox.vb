''' <summary>
''' A user control that pairs a picture box with a checkbox and shows a text label on a coloured
''' background. Clicking the picture toggles the checkbox in code, while clicking the checkbox
''' toggles it directly. Either click raises CheckStateChange with the new Checked value and KeyCon,
''' then repaints. Painting fills the picture wheat when unchecked and red otherwise, then draws the
''' stored Number text in 8-point Arial at x = MyTextIndent, y = 5.
''' </summary>
Public Class specialpicbox

    Public Event CheckStateChange(ByVal MyState As Boolean, ByVal MyKeyCon As Integer)
    ''' <summary>
    ''' Shown as "1" until Number is set.
    ''' </summary>
    Private _Mynumber As String = "1"
    Private MyLines() As String
    Private i As Integer
    Private tempString As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property Number() As String
        Get
            Return _Mynumber
        End Get
        Set(ByVal Value As String)
            ' Every "|", the first character included, splits the value. Each part gets a trailing
            ' line break: "12|AB" becomes "12", newline, "AB", newline.
            If Value.IndexOf("|"c) >= 0 Then
                tempString = ""
                MyLines = Value.Split("|"c)
                For i = 0 To UBound(MyLines)
                    tempString = tempString & MyLines(i) & vbNewLine
                Next
                _Mynumber = tempString
            Else
                ' Without a "|", the value is stored unchanged and gets no trailing line break.
                _Mynumber = Value
            End If
        End Set
    End Property


    Public Property Image() As Image
        Get
            Return Me.PictureBox1.Image
        End Get
        Set(ByVal Value As Image)
            Me.PictureBox1.Image = Value
        End Set
    End Property
    Public Property PicWidth() As Integer
        Get
            Return Me.PictureBox1.Width
        End Get
        Set(ByVal Value As Integer)
            Me.PictureBox1.Width = Value
        End Set
    End Property
    Public Property PicHeight() As Integer
        Get
            Return Me.PictureBox1.Height
        End Get
        Set(ByVal Value As Integer)
            Me.PictureBox1.Height = Value
        End Set
    End Property
    Public Property ChkLeft() As Integer
        Get
            Return Me.checkbox.Left
        End Get
        Set(ByVal Value As Integer)
            Me.checkbox.Left = Value
        End Set
    End Property
    Public Property ChkTop() As Integer
        Get
            Return Me.checkbox.Top
        End Get
        Set(ByVal Value As Integer)
            Me.checkbox.Top = Value
        End Set
    End Property
    Private _MyTextIndent As Integer = 6
    ''' <summary>
    ''' Only the paint handler reads this value, and setting it does not repaint, so a new indent
    ''' shows on the next repaint.
    ''' </summary>
    Public Property MyTextIndent() As Integer
        Get
            Return _MyTextIndent
        End Get
        Set(ByVal Value As Integer)
            _MyTextIndent = Value
        End Set
    End Property
    Private _MyKeyCon As Integer
    ''' <summary>
    ''' KeyCon is passed back unchanged in every CheckStateChange, so a host handling many of these
    ''' controls can tell which one fired.
    ''' </summary>
    Public Property KeyCon() As Integer
        Get
            Return _MyKeyCon
        End Get
        Set(ByVal Value As Integer)
            _MyKeyCon = Value
        End Set
    End Property
    Public Sub New(ByVal MyNumber As String)
        ' Chaining runs InitializeComponent before Number is assigned.
        Me.New()
        Number = MyNumber
    End Sub


    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Try
            ' A failure here is shown in a message box, and the background and text are still
            ' drawn afterwards.
            MyBase.OnPaint(e)
        Catch ex As Exception
            MsgBox("Fout: " & ex.ToString)
        End Try
        Dim textFont As System.Drawing.Font
        Dim myY As Integer = 5
        Dim myX As Integer = MyTextIndent
        If checkbox.CheckState = CheckState.Unchecked Then PictureBox1.BackColor = Color.Wheat Else PictureBox1.BackColor = Color.Red
        ' A new font is built on every paint and disposed once the text is drawn.
        textFont = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
        e.Graphics.DrawString(_Mynumber, textFont, Brushes.Black, myX, myY)
        textFont.Dispose()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Setting Checked from code does not raise the checkbox Click event, so the host is told here.
        checkbox.Checked = Not checkbox.Checked
        RaiseEvent CheckStateChange(checkbox.Checked, KeyCon)
        ' Refresh repaints at once, so the background colour follows the new state.
        Me.Refresh()
    End Sub

    Private Sub checkbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkbox.Click
        ' By the time Click fires, the checkbox has already toggled itself, so Checked holds the
        ' new state.
        RaiseEvent CheckStateChange(checkbox.Checked, KeyCon)
        Me.Refresh()
    End Sub
End Class
