' Shows a four-digit counter on four picture boxes, each drawn by its own Segment. The Counter_
' methods change the shared value I, split it into thousands, hundreds, tens and units, and hand
' one digit to each of S1 to S4, leftmost first. Each segment's OnChange event refreshes its own
' picture box, moving to the UI thread first when needed. That box's Paint handler then calls
' Affiche to draw the segment.
Imports System.ComponentModel, System.Threading

Public Class Counter_Display

    Private S1 As Segment
    Private S2 As Segment
    Private S3 As Segment
    Private S4 As Segment
    Private T As Thread
    ''' <summary>
    ''' Current counter value, shared by every Counter_ method. It starts at 0 as the Integer
    ''' default, and Counter_Up and Counter_Down keep it within 0 to 9999.
    ''' </summary>
    Private I As Integer

    ''' <summary>
    ''' Matches the OnChange handler signature, so BeginInvoke can call the same handler again with
    ''' its original sender and arguments.
    ''' </summary>
    Friend Delegate Sub HandleDeleguate(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

        'default values
        S1 = New Segment(0, False, Brushes.Black, Brushes.Yellow, Pens.Yellow)
        S2 = New Segment(0, False, Brushes.Black, Brushes.Yellow, Pens.Yellow)
        S3 = New Segment(0, False, Brushes.Black, Brushes.Yellow, Pens.Yellow)
        S4 = New Segment(0, False, Brushes.Black, Brushes.Yellow, Pens.Yellow)

        'handlers for refreshing picturesboxes
        AddHandler S1.OnChange, AddressOf c_ChangeChiffre1
        AddHandler S2.OnChange, AddressOf c_ChangeChiffre2
        AddHandler S3.OnChange, AddressOf c_ChangeChiffre3
        AddHandler S4.OnChange, AddressOf c_ChangeChiffre4

    End Sub

    Private Sub Counter_Display_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'init thread
        T = New Thread(New ThreadStart(AddressOf ThreadHorloge))
        T.Priority = ThreadPriority.BelowNormal
        T.Start()

    End Sub

    Private Sub c_ChangeChiffre1(ByVal Sender As Object, ByVal e As EventArgs)
        ' OnChange may be raised off the UI thread. In that case the call is reposted
        ' asynchronously to the form's thread, where InvokeRequired is false and the Else branch
        ' runs.
        If Me.picImage1.InvokeRequired Then
            Me.BeginInvoke(New HandleDeleguate(AddressOf c_ChangeChiffre1), New Object() {Sender, e})
        Else
            ' Refresh repaints the box at once, which raises picImage1_Paint and so S1.Affiche.
            picImage1.Refresh()
        End If

    End Sub
    Private Sub c_ChangeChiffre2(ByVal Sender As Object, ByVal e As EventArgs)
        ' Same marshalling as c_ChangeChiffre1, for the hundreds digit in picImage2.
        If Me.picImage2.InvokeRequired Then
            Me.BeginInvoke(New HandleDeleguate(AddressOf c_ChangeChiffre2), New Object() {Sender, e})
        Else
            picImage2.Refresh()
        End If

    End Sub
    Private Sub c_ChangeChiffre3(ByVal Sender As Object, ByVal e As EventArgs)
        If Me.picImage3.InvokeRequired Then
            Me.BeginInvoke(New HandleDeleguate(AddressOf c_ChangeChiffre3), New Object() {Sender, e})
        Else
            picImage3.Refresh()
        End If

    End Sub
    Private Sub c_ChangeChiffre4(ByVal Sender As Object, ByVal e As EventArgs)
        If Me.picImage4.InvokeRequired Then
            Me.BeginInvoke(New HandleDeleguate(AddressOf c_ChangeChiffre4), New Object() {Sender, e})
        Else
            picImage4.Refresh()
        End If

    End Sub

    Private Sub ThreadHorloge()

    End Sub

    Private Sub picImage1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picImage1.Paint

        ' Draws with the Graphics supplied by this Paint event, so the segment is redrawn on every
        ' repaint, not only after a change.
        S1.Affiche(e.Graphics)

    End Sub

    Private Sub picImage2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picImage2.Paint

        S2.Affiche(e.Graphics)

    End Sub

    Private Sub picImage3_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picImage3.Paint

        S3.Affiche(e.Graphics)

    End Sub

    Private Sub picImage4_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles picImage4.Paint

        S4.Affiche(e.Graphics)

    End Sub

    Public Function Counter_Up()

        'go up 1 step to a maximum of 9999

        If I < 9999 Then I += 1

        ' Right-aligns to width 4 with leading spaces, e.g. 42 becomes "  42", so positions 0 to 3
        ' are thousands, hundreds, tens and units for values 0 to 9999.
        Dim MyString = String.Format("{0,4}", I.ToString)

        ' Splits leftmost first: for 42 this gives " ", " ", "4", "2", which the next step turns
        ' into 0, 0, 4, 2 for S1 to S4.
        Dim digit1 As String = MyString.Substring(0, 1)
        Dim digit2 As String = MyString.Substring(1, 1)
        Dim digit3 As String = MyString.Substring(2, 1)
        Dim digit4 As String = MyString.Substring(3, 1)

        'convert not readsble tokens (spaces) to zeros
        If digit1.Trim.Equals("") Then digit1 = "0"
        If digit2.Trim.Equals("") Then digit2 = "0"
        If digit3.Trim.Equals("") Then digit3 = "0"
        If digit4.Trim.Equals("") Then digit4 = "0"

        'apply
        S1.chiffre = Integer.Parse(digit1)
        S2.chiffre = Integer.Parse(digit2)
        S3.chiffre = Integer.Parse(digit3)
        S4.chiffre = Integer.Parse(digit4)

        Return Nothing

    End Function

    Public Function Counter_Down()

        'go down 1 step to a minimum of zero

        If I > 0 Then I -= 1

        Dim MyString = String.Format("{0,4}", I.ToString)

        Dim digit1 As String = MyString.Substring(0, 1)
        Dim digit2 As String = MyString.Substring(1, 1)
        Dim digit3 As String = MyString.Substring(2, 1)
        Dim digit4 As String = MyString.Substring(3, 1)

        'convert not readsble tokens (spaces) to zeros
        If digit1.Trim.Equals("") Then digit1 = "0"
        If digit2.Trim.Equals("") Then digit2 = "0"
        If digit3.Trim.Equals("") Then digit3 = "0"
        If digit4.Trim.Equals("") Then digit4 = "0"

        'apply
        S1.chiffre = Integer.Parse(digit1)
        S2.chiffre = Integer.Parse(digit2)
        S3.chiffre = Integer.Parse(digit3)
        S4.chiffre = Integer.Parse(digit4)

        Return Nothing

    End Function

    Public Function Counter_Reset()

        'reset counter to zero

        I = 0

        Dim MyString = String.Format("{0,4}", I.ToString)

        Dim digit1 As String = MyString.Substring(0, 1)
        Dim digit2 As String = MyString.Substring(1, 1)
        Dim digit3 As String = MyString.Substring(2, 1)
        Dim digit4 As String = MyString.Substring(3, 1)

        'convert not readsble tokens (spaces) to zeros
        If digit1.Trim.Equals("") Then digit1 = "0"
        If digit2.Trim.Equals("") Then digit2 = "0"
        If digit3.Trim.Equals("") Then digit3 = "0"
        If digit4.Trim.Equals("") Then digit4 = "0"

        'apply
        S1.chiffre = Integer.Parse(digit1)
        S2.chiffre = Integer.Parse(digit2)
        S3.chiffre = Integer.Parse(digit3)
        S4.chiffre = Integer.Parse(digit4)

        Return Nothing

    End Function

    ''' <summary>
    ''' Valor is stored as given, with no clamp, and later Counter_Up or Counter_Down calls step
    ''' from it.
    ''' </summary>
    Public Function Counter_Preset(ByVal Valor As Integer)

        'set to selected preset custom value

        I = Valor 'preset

        ' Same formatting as the other counter methods: for Valor 7 this gives "   7" and digits
        ' 0, 0, 0, 7.
        Dim MyString = String.Format("{0,4}", I.ToString)

        Dim digit1 As String = MyString.Substring(0, 1)
        Dim digit2 As String = MyString.Substring(1, 1)
        Dim digit3 As String = MyString.Substring(2, 1)
        Dim digit4 As String = MyString.Substring(3, 1)

        'convert not readsble tokens (spaces) to zeros
        If digit1.Trim.Equals("") Then digit1 = "0"
        If digit2.Trim.Equals("") Then digit2 = "0"
        If digit3.Trim.Equals("") Then digit3 = "0"
        If digit4.Trim.Equals("") Then digit4 = "0"

        'apply
        S1.chiffre = Integer.Parse(digit1)
        S2.chiffre = Integer.Parse(digit2)
        S3.chiffre = Integer.Parse(digit3)
        S4.chiffre = Integer.Parse(digit4)

        Return Nothing

    End Function

End Class
