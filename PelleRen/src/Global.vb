Module [Global]

    Public frmMain As Main
    Public _Patch As String = "a"

    Public Sub Main()
        System.Windows.Forms.Application.EnableVisualStyles()
        Application.DoEvents()

        frmMain = New Main()

        Application.Run(frmMain)

    End Sub


    ' Limits entry to a numeric formatted text box
    Function LimitEntry(ByVal Text As String, ByVal KeyChar As Char, ByVal NoDecimal As Boolean, ByVal NoNegative As Boolean) As Boolean

        If KeyChar = "-" Then
            If NoNegative Then
                Return True
            End If
            ' A minus is accepted only into an empty box, so it can only lead the number.
            If InStr(Text, "-") <> 0 Or Trim(Text) <> "" Then
                Return True
            End If
        ElseIf KeyChar = "." Then
            If NoDecimal Then
                Return True
            End If
            If InStr(Text, ".") <> 0 Then
                Return True
            End If
        Else
            ' Only digits and backspace (code 8) get through. Returning True rejects the key;
            ' falling through returns False and accepts it.
            If (Asc(KeyChar) < 48 Or Asc(KeyChar) > 57) And Asc(KeyChar) <> 8 Then
                Return True
            End If
        End If

    End Function

    ' Checks that the text in a text box isn't beyond the min/max value expected for the row
    Function NotWithinRange(ByVal sender As Object, ByVal FieldName As String, ByVal Min As Decimal _
                            , ByVal Max As Decimal, ByVal DefaultValue As Decimal)

        ' An empty box takes the default first, so the range check compares a value.
        If sender.Text = "" Then
            sender.Text = DefaultValue
        End If

        ' Returns True when the text is not a number or the value is out of range, after warning
        ' and selecting the text for re-entry.
        If Not IsNumeric(sender.Text) OrElse (sender.Text > Max Or sender.Text < Min) Then
            MsgBox("The specified value for " & FieldName & " must be between " & _
                   Min & " and " & Max & ".", MsgBoxStyle.Exclamation, "Invalid Value")
            sender.selectall()
            Return True
        End If

    End Function

End Module
