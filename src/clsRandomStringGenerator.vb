''' <summary>
''' Builds a string of Key_Chars characters, each a letter or a digit. A length of zero or less
''' gives an empty string.
''' </summary>
Public Class clsRandomStringGenerator

	' This class generates a random string of letters and digits.

	' Key_Letters		' Letters from which to pick
	' Key_Numbers		' Digits from which to pick
	' Key_Chars			' Length of generated string


    Private Key_Letters As String
    Private Key_Numbers As String
    Private Key_Chars As Integer
    Private LettersArray() As Char
    Private NumbersArray() As Char

    Protected Friend WriteOnly Property KeyLetters() As String
        Set(ByVal Value As String)
            Key_Letters = Value
        End Set
    End Property

    Protected Friend WriteOnly Property KeyNumbers() As String
        Set(ByVal Value As String)
            Key_Numbers = Value
        End Set
    End Property

    Protected Friend WriteOnly Property KeyChars() As Integer
        Set(ByVal Value As Integer)
            Key_Chars = Value
        End Set
    End Property

    Shared Sub New()
        ' Seed the random numbers once: reseeding from the clock within one tick repeats draws.
        Randomize()
    End Sub

    Public Sub New(ByVal iStringLength As Integer, Optional ByVal sKeyLetters As String = "abcdefghijklmnopqrstuvwxyz", Optional ByVal sKeyNumbers As String = "0123456789")
        KeyLetters = sKeyLetters
        KeyNumbers = sKeyNumbers
        KeyChars = iStringLength
    End Sub

    Public Function Generate() As String
        ' initialise variables
        Dim MyString As New System.Text.StringBuilder
        Dim Count As Integer
        Dim RndNum As Single
        Dim Index As Int16
        Dim RndLetter As String

        ' The arrays are rebuilt on each call from the current key strings.
        LettersArray = Key_Letters.ToCharArray
        NumbersArray = Key_Numbers.ToCharArray
        For Count = 1 To Key_Chars
            RndNum = Rnd()
            Index = -1 '<<<<everything starts from 0
            ' An even CInt(RndNum * 111) picks a letter, an odd one picks a digit.
            If CInt(RndNum * 111) Mod 2 = 0 Then
                ' generate a character
                While Index < 0
                    ' Convert.ToInt16 rounds to nearest, so Index runs from 0 to the upper bound.
                    ' With 26 letters, 0.5 * 25 = 12.5 rounds to 12.
                    Index = Convert.ToInt16(LettersArray.GetUpperBound(0) * RndNum)
                End While
                RndLetter = LettersArray(Index)
                If CInt(Index * RndNum * 99) Mod 2 <> 0 Then
                    ' Change a lowercase letter to upper case
                    RndLetter = LettersArray(Index).ToString
                    RndLetter = RndLetter.ToUpper
                End If
                MyString.Append(RndLetter)
            Else
                While Index < 0
                    Index = Convert.ToInt16(NumbersArray.GetUpperBound(0) * RndNum)
                End While
                MyString.Append(NumbersArray(Index))
            End If
        Next
        Return MyString.ToString

	End Function

End Class
