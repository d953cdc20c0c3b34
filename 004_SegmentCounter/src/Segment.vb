' Draws a single digit as seven-segment-style polygons onto a Graphics surface. The digit, colours
' and outline mode are held as fields, and every property setter raises OnChange after updating
' its field. The constructor fills two coordinate tables describing seven six-point polygons on a
' 10 by 18 grid, plus a table saying which polygons are lit for each digit 0 to 9. Affiche scales
' that grid uniformly to the clip size, clears the background and draws the lit polygons.
Option Strict On
Public Class Segment

    '**********************************************************************************
    '* Classe Segment permettant d'afficher une tête de segment.
    '**********************************************************************************

    Public Event OnChange As OnChangeEventHandler

#Region "Propriétés"

    '=================================================================================
    ' Définition des propriétés
    '=================================================================================
#Region "Propriétés"
    ''' <summary>
    ''' The value is stored without a range check. Affiche uses it as the first index into digits,
    ''' so any value outside 0 to 9 makes drawing throw IndexOutOfRangeException. The setter raises
    ''' OnChange even when the value is unchanged.
    ''' </summary>
    Public Property chiffre() As Integer
        Set(ByVal value As Integer)
            _digit = value
            RaiseEvent OnChange(Me, Nothing)
        End Set
        Get
            Return _digit
        End Get
    End Property

    ''' <summary>
    ''' The colour setters are write-only, so a caller can replace a brush or pen but cannot read
    ''' the current one back. This brush is used only when DessineContours is False.
    ''' </summary>
    Public WriteOnly Property CouleurAffichage() As Brush
        Set(ByVal value As Brush)
            _BrushFore = value
            RaiseEvent OnChange(Me, Nothing)
        End Set
    End Property

    Public WriteOnly Property CouleurFond() As Brush
        Set(ByVal value As Brush)
            _BrushBack = value
            RaiseEvent OnChange(Me, Nothing)
        End Set
    End Property

    Public WriteOnly Property CouleurContour() As Pen
        Set(ByVal value As Pen)
            _PenFore = value
            RaiseEvent OnChange(Me, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' True makes Affiche outline lit polygons with the contour pen instead of filling them with
    ''' the display brush. The two modes are exclusive.
    ''' </summary>
    Public WriteOnly Property DessineContours() As Boolean
        Set(ByVal value As Boolean)
            _Contour = value
            RaiseEvent OnChange(Me, Nothing)
        End Set
    End Property

#End Region

#End Region

#Region "Méthodes"

    Public Sub Affiche(ByVal G As Graphics)

        ' Calcul des échelles
        _EchelleY = G.ClipBounds.Height / sy
        _EchelleX = G.ClipBounds.Width / sx
        ' Using the smaller scale on both axes keeps the 10 by 18 proportions. For example, a 100
        ' by 90 clip gives Y = 90/18 = 5 and X = 100/10 = 10. Both become 5, so the digit occupies
        ' 50 by 90.
        If (_EchelleY > _EchelleX) Then
            _EchelleY = _EchelleX
        Else
            _EchelleX = _EchelleY
        End If

        ' Efface le fond
        G.FillRectangle(_BrushBack, 0, 0, G.ClipBounds.Width, G.ClipBounds.Height)

        ' Affiche le chiffre (c'est un vrai bricolage...)
        Dim poly(5) As Point
        ' Index i selects a segment column of digits and a row of both polygon tables, so all
        ' three tables must use the same segment order.
        For i As Integer = 0 To 6
            If (digits(_digit, i) = 1) Then
                For j As Integer = 0 To 5
                    ' Each grid coordinate is scaled, then shifted by half the unused space to
                    ' centre the digit. In the 100 by 90 example the X shift is (100 - 50)/2 = 25
                    ' and the Y shift is 0, so grid point (1, 1) lands at pixel (30, 5).
                    poly(j).X = CInt(_EchelleX * polysx(i, j) + (G.ClipBounds.Width - (sx * _EchelleX)) / 2)
                    poly(j).Y = CInt(_EchelleY * polysy(i, j) + (G.ClipBounds.Height - (sy * _EchelleY)) / 2)
                Next j
                If _Contour Then
                    G.DrawPolygon(_PenFore, poly)
                Else
                    G.FillPolygon(_BrushFore, poly)
                End If
            End If
        Next

    End Sub

#End Region

#Region "Constructeurs"
    '=================================================================================
    ' Créations des coordonnées des polygones pour les self.chiffres de 0 a 9
    '=================================================================================
    Public Sub New()
        ' Row i of polysx and polysy holds the six vertices of segment i in grid units. The
        ' constants sx and sy also appear here as the plain coordinate values 10 and 18.
        polysx(0, 0) = 1 : polysx(0, 1) = 2 : polysx(0, 2) = 8
        polysx(0, 3) = 9 : polysx(0, 4) = 8 : polysx(0, 5) = 2

        polysx(1, 0) = 9 : polysx(1, 1) = sx : polysx(1, 2) = sx
        polysx(1, 3) = 9 : polysx(1, 4) = 8 : polysx(1, 5) = 8

        polysx(2, 0) = 9 : polysx(2, 1) = sx : polysx(2, 2) = sx
        polysx(2, 3) = 9 : polysx(2, 4) = 8 : polysx(2, 5) = 8

        polysx(3, 0) = 1 : polysx(3, 1) = 2 : polysx(3, 2) = 8
        polysx(3, 3) = 9 : polysx(3, 4) = 8 : polysx(3, 5) = 2

        polysx(4, 0) = 1 : polysx(4, 1) = 2 : polysx(4, 2) = 2
        polysx(4, 3) = 1 : polysx(4, 4) = 0 : polysx(4, 5) = 0

        polysx(5, 0) = 1 : polysx(5, 1) = 2 : polysx(5, 2) = 2
        polysx(5, 3) = 1 : polysx(5, 4) = 0 : polysx(5, 5) = 0

        polysx(6, 0) = 1 : polysx(6, 1) = 2 : polysx(6, 2) = 8
        polysx(6, 3) = 9 : polysx(6, 4) = 8 : polysx(6, 5) = 2

        polysy(0, 0) = 1 : polysy(0, 1) = 0 : polysy(0, 2) = 0
        polysy(0, 3) = 1 : polysy(0, 4) = 2 : polysy(0, 5) = 2

        polysy(1, 0) = 1 : polysy(1, 1) = 2 : polysy(1, 2) = 8
        polysy(1, 3) = 9 : polysy(1, 4) = 8 : polysy(1, 5) = 2

        polysy(2, 0) = 9 : polysy(2, 1) = sx : polysy(2, 2) = 16
        polysy(2, 3) = 17 : polysy(2, 4) = 16 : polysy(2, 5) = sx

        polysy(3, 0) = 17 : polysy(3, 1) = 16 : polysy(3, 2) = 16
        polysy(3, 3) = 17 : polysy(3, 4) = sy : polysy(3, 5) = sy

        polysy(4, 0) = 9 : polysy(4, 1) = sx : polysy(4, 2) = 16
        polysy(4, 3) = 17 : polysy(4, 4) = 16 : polysy(4, 5) = sx

        polysy(5, 0) = 1 : polysy(5, 1) = 2 : polysy(5, 2) = 8
        polysy(5, 3) = 9 : polysy(5, 4) = 8 : polysy(5, 5) = 2

        polysy(6, 0) = 9 : polysy(6, 1) = 8 : polysy(6, 2) = 8
        polysy(6, 3) = 9 : polysy(6, 4) = sx : polysy(6, 5) = sx

        ' Ici on passe de seg 1 a seg 7
        digits(0, 0) = 1 : digits(0, 1) = 1 : digits(0, 2) = 1
        ' digits(d, i) is 1 when segment i is lit for digit d. Affiche tests only for equality
        ' with 1.
        digits(0, 3) = 1 : digits(0, 4) = 1 : digits(0, 5) = 1
        digits(0, 6) = 0

        digits(1, 0) = 0 : digits(1, 1) = 1 : digits(1, 2) = 1
        digits(1, 3) = 0 : digits(1, 4) = 0 : digits(1, 5) = 0
        digits(1, 6) = 0

        digits(2, 0) = 1 : digits(2, 1) = 1 : digits(2, 2) = 0
        digits(2, 3) = 1 : digits(2, 4) = 1 : digits(2, 5) = 0
        digits(2, 6) = 1

        digits(3, 0) = 1 : digits(3, 1) = 1 : digits(3, 2) = 1
        digits(3, 3) = 1 : digits(3, 4) = 0 : digits(3, 5) = 0
        digits(3, 6) = 1

        digits(4, 0) = 0 : digits(4, 1) = 1 : digits(4, 2) = 1
        digits(4, 3) = 0 : digits(4, 4) = 0 : digits(4, 5) = 1
        digits(4, 6) = 1

        digits(5, 0) = 1 : digits(5, 1) = 0 : digits(5, 2) = 1
        digits(5, 3) = 1 : digits(5, 4) = 0 : digits(5, 5) = 1
        digits(5, 6) = 1

        digits(6, 0) = 1 : digits(6, 1) = 0 : digits(6, 2) = 1
        digits(6, 3) = 1 : digits(6, 4) = 1 : digits(6, 5) = 1
        digits(6, 6) = 1

        digits(7, 0) = 1 : digits(7, 1) = 1 : digits(7, 2) = 1
        digits(7, 3) = 0 : digits(7, 4) = 0 : digits(7, 5) = 0
        digits(7, 6) = 0

        digits(8, 0) = 1 : digits(8, 1) = 1 : digits(8, 2) = 1
        digits(8, 3) = 1 : digits(8, 4) = 1 : digits(8, 5) = 1
        digits(8, 6) = 1

        digits(9, 0) = 1 : digits(9, 1) = 1 : digits(9, 2) = 1
        digits(9, 3) = 1 : digits(9, 4) = 0 : digits(9, 5) = 1
        digits(9, 6) = 1

        ' The fields are assigned directly, so construction raises no OnChange.
        _Contour = False
        _BrushBack = Brushes.Black
        _BrushFore = Brushes.Yellow
        _PenFore = Pens.Yellow
        _digit = 0

    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor so the tables are filled before the digit is set.
    ''' The digit is not range checked.
    ''' </summary>
    Public Sub New(ByVal Chiffre As Integer)
        Me.New()
        _digit = Chiffre
    End Sub

    ''' <summary>
    ''' The brushes and the pen are stored as passed. A Nothing argument would only make the
    ''' matching Graphics call in Affiche fail.
    ''' </summary>
    Public Sub New(ByVal Chiffre As Integer, ByVal Contour As Boolean, ByVal CouleurFond As Brush, ByVal CouleurTexte As Brush, ByVal CouleurContour As Pen)
        Me.New()
        _Contour = Contour
        _BrushBack = CouleurFond
        _BrushFore = CouleurTexte
        _PenFore = CouleurContour
        _digit = Chiffre
    End Sub

#End Region

#Region "Variables"
    ''' <summary>
    ''' OnChange always passes Nothing for e, so handlers cannot take any data from it.
    ''' </summary>
    Public Delegate Sub OnChangeEventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' These are the grid width and height. Affiche divides the clip size by them, so changing
    ''' either one rescales every polygon.
    ''' </summary>
    Private Const sx As Integer = 10
    Private Const sy As Integer = 18
    Private polysx(6, 5) As Integer
    Private polysy(6, 5) As Integer
    ''' <summary>
    ''' The bounds are inclusive upper indices, giving 10 digits by 7 segments, just as polysx(6, 5)
    ''' is 7 by 6.
    ''' </summary>
    Private digits(9, 6) As Integer

    Private _digit As Integer = 0
    Private _BrushBack As Brush = Brushes.Black
    Private _BrushFore As Brush = Brushes.Yellow
    Private _PenFore As Pen = Pens.Yellow
    Private _Contour As Boolean = False

    ''' <summary>
    ''' Affiche overwrites both scales before reading them, so these initial values are never used.
    ''' </summary>
    Private _EchelleX As Single = 1
    Private _EchelleY As Single = 1
#End Region

End Class
