' Implements a masked text box for entering account codes made of digit groups. The mask is held
' twice: aMskMask keeps the raw mask characters, where '#' is a digit slot and '&' a separator
' slot, and aMask is the edit buffer of displayed characters that each handled edit changes and
' then joins back into Text. KeyDown and KeyPress intercept arrows, Delete, Backspace and typed
' characters, change single slots of aMask and place the caret themselves, so for those keys Text
' keeps the mask's length. At the end of each KeyPress the text is split at the separator slots
' into zero-padded digit groups, giving the account value and its level. The Cuenta getter repeats
' that split on demand.
Option Explicit On 

Imports System.ComponentModel

Public Class TxtConta

    Private WithEvents miForm As TxtConta
    ''' <summary>
    ''' Raw mask characters, one per slot, used to decide what each slot accepts and where each
    ''' group ends.
    ''' </summary>
    Private aMskMask() As Char
    ''' <summary>
    ''' Edit buffer with one displayed character per slot: 'x' for an empty digit slot, '.' for a
    ''' separator, otherwise the typed character.
    ''' </summary>
    Private aMask() As Char
    Private tmpMask As String
    ''' <summary>
    ''' Loop counter for the For loops in the class, reached through With Me. Loops in different
    ''' methods share it, so a method must not call another looping method from inside its own loop.
    ''' </summary>
    Private a As Long
    ''' <summary>
    ''' Written by the Cuenta setter; the Cuenta getter does not read it.
    ''' </summary>
    Private ValorNivel As Long = 0
    ''' <summary>
    ''' Backing store of NivelCuenta, set at the end of each KeyPress to the number of digit groups
    ''' found.
    ''' </summary>
    Private NumNivel As Long = 0

    Public Sub New()
        Me.BorderStyle = BorderStyle.FixedSingle
        ' Mask returns tmpMask, which is Nothing on a new instance, and VB compares Nothing as
        ' equal to "", so each new control gets the default mask of ten digit slots in five
        ' groups.
        If Mask = "" Then
            Mask = "#&##&##&##&###"
            SetMask()
            Text = tmpMask
        End If
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Reading always gives False. Setting True rebuilds both arrays from the mask, which discards
    ''' all entered digits; SetText uses this before loading a value.
    ''' </summary>
    <CategoryAttribute("Appearance"), DescriptionAttribute("Resetea la mascara del objeto, como por ejemplo para borrarlo"), BrowsableAttribute(True), LocalizableAttribute(True), DefaultValueAttribute(0)> _
    Public Property Reset() As Boolean
        Get
            Reset = False
        End Get
        Set(ByVal Value As Boolean)
            If Value Then SetMask()
        End Set
    End Property
    Public Property Mask() As String
        Get
            Mask = tmpMask
        End Get
        Set(ByVal Value As String)
            ' Changing the mask resizes and refills both arrays at once, so digits already typed
            ' are lost.
            tmpMask = Value

            SetMask()
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds both arrays from tmpMask. '#' and '&amp;' slots are written into aMask as 'x' and '.',
    ''' and any other character is copied as it is.
    ''' </summary>
    Private Sub SetMask()
        On Error Resume Next
        Text = tmpMask
        Text = Me.Text.Replace("#", "x")
        Text = Me.Text.Replace("&", ".")

        ' Each replacement swaps one character for one, so Text.Length equals the mask length. An
        ' empty mask gives ReDim to -1, which makes empty arrays.
        ReDim aMask(Text.Length - 1)
        ReDim aMskMask(Text.Length - 1)

        With Me
            ' With the default mask "#&##&##&##&###", aMask becomes x.xx.xx.xx.xxx, the same text
            ' just written to Text, while aMskMask keeps the original characters.
            For .a = 0 To tmpMask.Length - 1
                If tmpMask.Substring(.a, 1) = "#" Then aMask.SetValue("x"c, .a)
                If tmpMask.Substring(.a, 1) = "&" Then aMask.SetValue("."c, .a)
                If tmpMask.Substring(.a, 1) <> "#" And tmpMask.Substring(.a, 1) <> "&" Then aMask.SetValue(CChar(tmpMask.Substring(.a, 1)), .a)
            Next .a
        End With

        With Me
            For .a = 0 To tmpMask.Length - 1
                aMskMask.SetValue(CChar(tmpMask.Substring(.a, 1)), .a)
            Next .a
        End With
    End Sub

    Private Sub TxtConta1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim tmpAvanzar As Boolean
        ' SelectionStart is held as Object, so the index arithmetic below is late-bound.
        Dim tmpPos As Object = Me.SelectionStart

        On Error Resume Next
        With Me
            Select Case e.KeyCode

                Case Keys.Down
                    ' Down is marked handled so the base control ignores it; Up falls through with
                    ' no action.
                    e.Handled = True

                Case Keys.Up

                Case Keys.Right
                    ' Searches from the caret onward for the next separator slot and puts the
                    ' caret on it. A caret already on a separator stays put, and with no separator
                    ' ahead the caret is unchanged. Example with the default mask: caret 2 moves
                    ' to 4.
                    For .a = tmpPos To aMask.Length - 1
                        Select Case aMskMask.GetValue(.a)
                            Case "&"
                                tmpPos = .a
                                Exit For
                        End Select
                    Next .a

                    .SelectionStart = tmpPos

                Case Keys.Left
                    tmpAvanzar = False
                    ' Finds the nearest separator at or before the caret, then the separator
                    ' before it at index c, and sets the caret to c + 2. Example with the default
                    ' mask and caret 6: separators at 4 and then 1 give 3. With fewer than two
                    ' such separators the caret goes to 0.
                    For .a = tmpPos To 0 Step -1
                        Select Case aMskMask.GetValue(.a)
                            Case "&"
                                For c As Long = .a - 1 To 0 Step -1
                                    Select Case aMskMask.GetValue(c)
                                        Case "&"
                                            tmpAvanzar = True
                                            tmpPos = c + 2
                                            .SelectionStart = tmpPos
                                            ' Setting c to 0 lets Next step it to -1, which ends
                                            ' the inner loop at the first earlier separator.
                                            c = 0

                                    End Select
                                Next c
                                If tmpAvanzar Then Exit For
                        End Select
                    Next

                    If Not tmpAvanzar Then
                        tmpPos = 0
                        .SelectionStart = tmpPos
                    End If

                Case Keys.Delete
                    .Text = ""
                    ' From the caret to the end, separator slots go back to '.' and all other
                    ' slots, literals included, go to 'x'. Slots before the caret keep their
                    ' contents. Example: caret 5 in 1.23.45.67.890 gives 1.23.xx.xx.xxx with the
                    ' caret at 6.
                    For .a = tmpPos To aMask.Length - 1
                        Select Case aMskMask.GetValue(.a)
                            Case "&"
                                aMask.SetValue("."c, .a)
                            Case Else
                                aMask.SetValue("x"c, .a)
                        End Select
                    Next .a

                    e.Handled = True
                    .Text = ""
                    For .a = 0 To aMask.Length - 1

                        .Text = .Text + aMask.GetValue(.a)

                    Next .a
                    .SelectionStart = tmpPos + 1
                    ' ChrW(0) is a control character, so KeyPress skips its editing branches and
                    ' only reruns the account and level recomputation on the cleared text.
                    TxtConta1_KeyPress(Me, New KeyPressEventArgs(ChrW(0)))

            End Select
        End With
    End Sub
    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyUp(e)

    End Sub
    Private Sub TxtConta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim tmpPos As Object = Me.SelectionStart
        Dim tmpFiltrado As String
        Dim tmpKey As String
        Dim tmpValor As String

        On Error Resume Next
        With Me

            'Proceso del keycode backspace
            If Asc(e.KeyChar) = 8 Then
                ' Backspace clears the slot before the caret, restoring '.' for a separator and
                ' 'x' otherwise. Both branches leave tmpPos two below the caret, so the caret
                ' moves back by one. At caret 0, tmpPos = -1 keeps the caret at 0 and changes
                ' nothing.
                If tmpPos <> 0 Then
                    Select Case aMskMask.GetValue(tmpPos - 1)
                        Case "&"
                            tmpPos = tmpPos - 1
                            aMask.SetValue("."c, tmpPos)
                            tmpPos = tmpPos - 1
                        Case Else
                            tmpPos = tmpPos - 1
                            aMask.SetValue("x"c, tmpPos)
                            tmpPos = tmpPos - 1
                    End Select

                Else
                    tmpPos = -1

                End If

                e.Handled = True    'Quitar el keycode del buffer del textbox
                .Text = ""


                For .a = 0 To aMask.Length - 1

                    .Text = .Text + aMask.GetValue(.a)

                Next .a

                .SelectionStart = tmpPos + 1


            ElseIf Char.IsControl(e.KeyChar) Then


            Else

                ' On a separator slot the caret first skips the separator, and a digit goes into
                ' the following '#' slot, leaving the caret after it. A non-digit is dropped, but
                ' the caret still passes the separator. Example with the default mask: caret 1,
                ' typing 5, gives x.5x.xx.xx.xxx with the caret at 3.
                Select Case aMskMask.GetValue(tmpPos) 'Caso que la mask definida
                    'sea carácter a carácter

                    Case "&"
                        tmpPos = tmpPos + 1
                        Select Case aMskMask.GetValue(tmpPos)
                            Case "#"
                                If Char.IsDigit(e.KeyChar) Then
                                    aMask.SetValue(e.KeyChar, tmpPos)
                                Else
                                    tmpPos = tmpPos - 1
                                End If
                            Case Else
                                Select Case aMskMask.GetValue(tmpPos)
                                    Case "&"
                                        ' With two separators in a row, the character, digit or
                                        ' not, is written into the second one.
                                        aMask.SetValue(e.KeyChar, tmpPos)
                                End Select
                        End Select

                    Case Else
                        Select Case aMskMask.GetValue(tmpPos) 'Caso en que los
                            'puntos estén en las planas diferentes a la actual

                            Case "#"
                                ' A digit is written at the caret and the caret advances by one.
                                ' Any other character is dropped, and tmpPos - 1 keeps the caret
                                ' where it was.
                                If Char.IsDigit(e.KeyChar) Then
                                    aMask.SetValue(e.KeyChar, tmpPos)
                                Else
                                    tmpPos = tmpPos - 1
                                End If
                            ' A literal slot is left unchanged, and the caret steps over it.
                            Case Else

                                Select Case aMskMask.GetValue(tmpPos)
                                    Case "&"
                                        aMask.SetValue(e.KeyChar, tmpPos)
                                End Select

                        End Select

                End Select


                e.Handled = True  'Quitar el keycode del buffer del textbox
                .Text = ""


                For .a = 0 To aMask.Length - 1

                    .Text = .Text + aMask.GetValue(.a)

                Next .a

                .SelectionStart = tmpPos + 1

            End If

            ' The account is rebuilt after every key press, including control characters that the
            ' branches above ignore.
            Dim cont As Long
            Dim aCont As Long
            Dim NivelCta As Long
            Dim Cta As String

            cont = 0
            aCont = 0
            NivelCta = 0
            Cta = ""


            tmpKey = "0123456789"

            ' FilterString gives Nothing when the text has no digits. Compared with 0, that counts
            ' as zero, as an all-zero digit string does, so the split is skipped and the account
            ' stays empty with level 0.
            If Me.FilterString(.Text, tmpKey) <> 0 Then

                ' aCont marks where the current group starts. At each separator slot, the text
                ' from aCont up to it is reduced to digits, left-padded with zeros to the group's
                ' width and appended, and the level grows by one. A group with no digits does not
                ' move aCont, so its slots fold into the next slice.
                Do While cont <= aMask.Length - 1

                    Select Case Me.aMskMask.GetValue(cont)
                        Case "&"

                            tmpFiltrado = ""
                            tmpFiltrado = .Text.Substring(aCont, cont - aCont)
                            tmpKey = "0123456789"
                            tmpValor = Me.FilterString(tmpFiltrado, tmpKey)
                            If tmpValor <> Nothing Then
                                tmpFiltrado = tmpValor
                                Do While tmpFiltrado.Length < cont - aCont
                                    tmpFiltrado = "0" & tmpFiltrado
                                Loop

                                NivelCta = NivelCta + 1


                                Cta = Cta & tmpFiltrado
                                aCont = cont + 1


                            End If

                    End Select
                    ' The final slice runs to the last character, since no separator follows it.
                    Select Case cont
                        Case .Text.Length - 1
                            tmpFiltrado = ""
                            tmpFiltrado = .Text.Substring(aCont, cont + 1 - aCont)
                            tmpKey = "0123456789"
                            tmpValor = Me.FilterString(tmpFiltrado, tmpKey)
                            If tmpValor <> Nothing Then
                                tmpFiltrado = tmpValor
                                Do While tmpFiltrado.Length < cont + 1 - aCont
                                    tmpFiltrado = "0" & tmpFiltrado
                                Loop
                                NivelCta = NivelCta + 1
                                Cta = Cta & tmpFiltrado

                            End If
                    End Select

                    cont = cont + 1

                Loop
            End If


            ' Example with the default mask and 1.2x.xx.xx.xxx: the groups give 1 and 02 and the
            ' rest is skipped, so Cta is 102 and the level is 2. Val drops leading zeros and turns
            ' an empty Cta into 0.
            Cuenta = Val(Cta)
            NivelCuenta = NivelCta
        End With

    End Sub

    ''' <summary>
    ''' Takes cuantos characters from the 1-based position inicio, so Extrae("12345", 2, 3) gives
    ''' "234". Positions outside the string raise the Substring exception.
    ''' </summary>
    Public Shared Function Extrae(ByVal MiCadena As String, ByVal inicio As Long, ByVal cuantos As Long) As String
        Extrae = MiCadena.Substring(inicio - 1, cuantos)
    End Function


    Public Sub SetText(ByVal txt As String)
        On Error Resume Next
        ' An empty argument turns every digit and separator slot into 'x' and copies literal
        ' slots, without resetting from the mask first.
        If txt = "" Then
            With Me
                For .a = 0 To tmpMask.Length - 1
                    If tmpMask.Substring(.a, 1) = "#" Or _
                       tmpMask.Substring(.a, 1) = "&" Then
                        aMask.SetValue("x"c, .a)
                    Else
                        aMask.SetValue(CChar(tmpMask.Substring(.a, 1)), .a)

                    End If
                Next .a
            End With
        Else
            ' Otherwise the arrays are rebuilt and txt is read as digits only. Each '#' slot takes
            ' the next character of txt. Any other slot gets '.', and the same character is
            ' retried at the next slot. Example with the default mask: SetText("123") gives
            ' 1.23.xx.xx.xxx.
            Reset = True
            Dim tmpBj As Integer = 0
            With Me
                For .a = 0 To txt.Length - 1
                    If tmpMask.Substring(tmpBj, 1) = "#" Then
                        aMask.SetValue(CChar(txt.Substring(.a, 1)), tmpBj)
                    Else
                        aMask.SetValue("."c, tmpBj)
                        .a = .a - 1
                    End If
                    tmpBj = tmpBj + 1

                Next .a
            End With
        End If
        ' SetText does not update NivelCuenta, but the Cuenta getter reads Text and so reflects
        ' the new value.
        Me.Text = ""
        With Me
            For .a = 0 To aMask.Length - 1

                Me.Text = Me.Text + aMask.GetValue(.a)

            Next .a
        End With

    End Sub
    ''' <summary>
    ''' Holds the group count from the latest KeyPress rather than computing it from Text.
    ''' </summary>
    <BrowsableAttribute(True), CategoryAttribute("Appearance"), DescriptionAttribute("Indica el nivel de la cuenta contable que contiene el objeto"), LocalizableAttribute(True), DefaultValueAttribute(0)> _
       Public Property NivelCuenta() As Long
        Get
            Return NumNivel
        End Get
        Set(ByVal Valor As Long)
            NumNivel = Valor
        End Set
    End Property
    ''' <summary>
    ''' The getter recomputes the account from Text on each read, using the KeyPress split and also
    ''' stopping at the end of aMask. The setter converts the value into ValorNivel and does not
    ''' change Text.
    ''' </summary>
    <CategoryAttribute("Appearance"), DescriptionAttribute("Contiene la cuenta contable rellenada con 0 en caso que no se haya rellenado"), BrowsableAttribute(True), LocalizableAttribute(True), DefaultValueAttribute(0)> _
    Public Property Cuenta() As String
        Get
            Dim tmpCont As Long
            Dim tmpAcont As Long
            Dim tmpNivel As Long

            tmpCont = 0
            tmpAcont = 0
            tmpNivel = 0
            Dim Cta As String
            Cta = ""


            Dim tmpFiltrado As String
            Dim tmpKey As String
            tmpKey = "0123456789"

            ' Text whose digits are all zeros also equals 0 here, so it skips the split too.
            If Me.FilterString(Text, tmpKey) <> 0 Then

                Do While tmpCont <= Text.Length - 1 And tmpCont <= aMask.Length - 1

                    Select Case Me.aMskMask.GetValue(tmpCont)

                        Case "&"

                            tmpFiltrado = ""

                            tmpFiltrado = Text.Substring(tmpAcont, tmpCont - tmpAcont)
                            tmpKey = "0123456789"
                            Dim tmpValor As String
                            tmpValor = Me.FilterString(tmpFiltrado, tmpKey)
                            If tmpValor <> Nothing Then
                                tmpFiltrado = tmpValor
                                Do While tmpFiltrado.Length < tmpCont - tmpAcont
                                    tmpFiltrado = "0" & tmpFiltrado
                                Loop
                                tmpNivel = tmpNivel + 1

                                Cta = Cta & tmpFiltrado
                                tmpAcont = tmpCont + 1

                            End If

                    End Select
                    Select Case tmpCont
                        Case Text.Length - 1

                            tmpFiltrado = ""
                            tmpFiltrado = Text.Substring(tmpAcont, tmpCont + 1 - tmpAcont)
                            tmpKey = "0123456789"
                            Dim tmpValor As String
                            tmpValor = Me.FilterString(tmpFiltrado, tmpKey)
                            If tmpValor <> Nothing Then
                                tmpFiltrado = tmpValor
                                Do While tmpFiltrado.Length < tmpCont + 1 - tmpAcont
                                    tmpFiltrado = "0" & tmpFiltrado
                                Loop
                                tmpNivel = tmpNivel + 1

                                Cta = Cta & tmpFiltrado

                            End If
                    End Select

                    tmpCont = tmpCont + 1
                Loop
            End If
            ' This sets the return value to the zero-padded account, so "0102" comes back as
            ' "0102". An account with no digits gives "0", which the screens read as empty.
            Cuenta = If(Cta = "", "0", Cta)
        End Get

        Set(ByVal Valor As String)
            ValorNivel = Valor
        End Set
    End Property


    ''' <summary>
    ''' Keeps, in order, the characters of text that occur in ValidChars, scanning with 1-based
    ''' Mid$. When none match, the result is never assigned and stays Nothing. Example:
    ''' FilterString("1.2x", "0123456789") gives "12".
    ''' </summary>
    Public Shared Function FilterString(ByRef text As String, ByRef ValidChars As String) As String
        Dim i As Long
        For i = 1 To Len(text)
            If InStr(ValidChars, Mid$(text, i, 1)) Then _
               FilterString = FilterString & Mid$(text, i, 1)
        Next
    End Function

End Class
