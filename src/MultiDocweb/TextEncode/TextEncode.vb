Namespace TextEncode

''' <summary>
''' Shifts each character code of Text up by the code of the matching password character, cycling
''' through the password; DecodeText reverses this with the same password.
''' </summary>
Public Class EncodeText

#Region "    Déclaration des variables    "

    Public Text As String
    Public PassWord As String

    ''' <summary>
    ''' True when built without a password, so Encode substitutes the built-in key and clears
    ''' PassWord again afterwards.
    ''' </summary>
    Private PwdDefault As Boolean

#End Region

#Region "    Déclaration des propriétés    "

    Public ReadOnly Property PassDefault() As Boolean
        Get
            Return PwdDefault
        End Get
    End Property

#End Region

#Region "    Déclaration des constructeurs    "

    Public Sub New(ByVal Text As String)
        PwdDefault = True
        Me.Text = Text
    End Sub

    Public Sub New(ByVal text As String, ByVal password As String)

        PwdDefault = False

        Me.Text = text
        Me.PassWord = password
    End Sub

#End Region

#Region "    La fonction d'encodage    "

    ''' <summary>
    ''' Returns a string of the same length as Text; an empty Text gives an empty result.
    ''' </summary>
    Public Function Encode() As String
        Dim TabPass() As Short, len1, i, y As Integer, temp As String, temp2, code As Integer, y1 As String, TabText() As Integer
        If PwdDefault = True Then PassWord = "FTEGfegktQxGbQfTx857EwLoDnJ5K0zobWCwnsfcaaPNEhwqfmvhlTLTUzyuaXNFXAWuFVgkrjnR"

        ' Arrays are used from index 1 to match Mid's 1-based positions, so element 0 is left
        ' unused.
        ReDim TabPass(Len(PassWord))
        For y = 1 To UBound(TabPass)
            temp = Mid(PassWord, y, 1)
            TabPass(y) = CShort(Asc(temp))
        Next

        len1 = Len(PassWord)
        i = 1

        ReDim TabText(Len(Text))
        For y = 1 To UBound(TabText)
            temp2 = TabPass(i)
            y1 = Mid(Text, y, 1)
            code = Asc(y1)
            TabText(y) = add(code, temp2)
            ' Index i cycles through the password: with a 3-character password and 5-character
            ' text it takes 1, 2, 3, 1, 2.
            If i + 1 > len1 Then
                i = 1
            Else
                i = i + 1
            End If
        Next
        Encode = ""
        For y = 1 To UBound(TabText)
            Encode = Encode & Chr(TabText(y))
        Next
        ' Clearing the field after use keeps the default key out of PassWord; the next call sets
        ' it again because PwdDefault stays True.
        If PwdDefault = True Then PassWord = ""
    End Function

    ''' <summary>
    ''' Sums above 255 wrap by subtracting 255: code 200 plus key 100 gives 300, stored as 45.
    ''' </summary>
    Private Function add(ByVal t As Integer, ByVal p As Integer) As Integer
        If t + p > 255 Then
            Return t + p - 255
        Else
            Return t + p
        End If
    End Function

#End Region

End Class

#Region "    Class Décodage    "

''' <summary>
''' Mirrors EncodeText with subtraction instead of addition, so text is restored when decoded with
''' the same password that encoded it.
''' </summary>
Public Class DecodeText

#Region "    Déclaration des Variables    "

    Public Text As String
    Public PassWord As String

    Private PwdDefault As Boolean

#End Region

#Region "    Déclaration des propriétés    "

    Public ReadOnly Property PassDefault() As Boolean
        Get
            Return PwdDefault
        End Get
    End Property

#End Region

#Region "    Déclaration des Constructeurs    "

    Public Sub New(ByVal Text As String)
        PwdDefault = True
        Me.Text = Text
    End Sub

    Public Sub New(ByVal text As String, ByVal password As String)

        PwdDefault = False

        Me.Text = text
        Me.PassWord = password
    End Sub
#End Region

#Region "    La fonction de décodage    "

    ''' <summary>
    ''' Walks Text and the cycled password exactly as Encode does, subtracting each key code instead
    ''' of adding it.
    ''' </summary>
    Public Function decode() As String
        Dim TabPass() As Short, len1, i, y As Integer, temp As String, temp2, code As Integer, y1 As String, TabText() As Integer
        If PwdDefault = True Then PassWord = "FTEGfegktQxGbQfTx857EwLoDnJ5K0zobWCwnsfcaaPNEhwqfmvhlTLTUzyuaXNFXAWuFVgkrjnR"

        ReDim TabPass(Len(PassWord))
        For y = 1 To UBound(TabPass)
            temp = Mid(PassWord, y, 1)
            TabPass(y) = CShort(Asc(temp))
        Next
        len1 = Len(PassWord)
        i = 1

        ReDim TabText(Len(Text))
        For y = 1 To UBound(TabText)
            temp2 = TabPass(i)
            y1 = Mid(Text, y, 1)
            code = Asc(y1)
            TabText(y) = add(code, temp2)
            If i + 1 > len1 Then
                i = 1
            Else
                i = i + 1
            End If
        Next
        decode = ""
        For y = 1 To UBound(TabText)
            decode = decode & Chr(TabText(y))
        Next
        If PwdDefault = True Then PassWord = ""
    End Function

    Private Function add(ByVal t As Integer, ByVal p As Integer) As Integer
        Dim tt As Integer
        ' Differences below 1 wrap by adding 255: code 45 minus key 100 gives -55, then 200,
        ' restoring the value from the EncodeText add example.
        If t - p < 1 Then
            tt = 255 + (t - p)
            If tt < 255 And tt > 1 Then
                Return tt
            ElseIf tt > 255 Then
                Return tt - 255
            Else

            End If
        Else
            Return t - p
        End If
    End Function

#End Region

End Class

#End Region

End Namespace
