''' <summary>
''' Builds and holds the 216-colour palette that Pallet draws, and converts between Color values and
''' hex strings. pallet_colors_load must run before the palette is read. It fills entries 1 to 216
''' and leaves entry 0 unused, so 0 can mean no selection. ShowColorPicker passes colours to and
''' from the picker form through startColor and selectedColor.
''' </summary>
Module modColor
    ''' <summary>
    ''' One palette entry: _name holds "#RRGGBB", Color the parsed color, _x the column (1 to 12)
    ''' and _y the row (1 to 18).
    ''' </summary>
    Structure _color
        Dim _name As String
        Dim Color As Color
        Dim _x As Integer
        Dim _y As Integer
    End Structure
    Public pallet_colors(216) As _color
    Public startColor, selectedColor As Color

    'Die pallette aufbauen
    Public Sub pallet_colors_load()
        Dim rot As String = String.Empty
        Dim _grün As String = String.Empty
        Dim _blau As String = String.Empty
        Dim str As String = String.Empty
        ' Row i sets red, column q sets green, and row band plus column half set blue, so each of
        ' the 216 combinations of six levels appears once; e.g. i=1, q=1 gives "#FF00FF" at index
        ' (1-1)*12+1 = 1.
        For i As Integer = 1 To 18
            For q As Integer = 1 To 12
                Select Case i
                    Case 1, 12, 13 : rot = "FF"
                    Case 2, 11, 14 : rot = "CC"
                    Case 3, 10, 15 : rot = "99"
                    Case 4, 9, 16 : rot = "66"
                    Case 5, 8, 17 : rot = "33"
                    Case 6, 7, 18 : rot = "00"
                End Select
                Select Case q
                    Case 6, 7 : _grün = "FF"
                    Case 5, 8 : _grün = "CC"
                    Case 4, 9 : _grün = "99"
                    Case 3, 10 : _grün = "66"
                    Case 2, 11 : _grün = "33"
                    Case 1, 12 : _grün = "00"
                End Select
                If q <= 6 Then
                    Select Case i
                        Case 1 To 6 : _blau = "FF"
                        Case 7 To 12 : _blau = "CC"
                        Case 13 To 18 : _blau = "99"
                    End Select
                Else
                    Select Case i
                        Case 1 To 6 : _blau = "66"
                        Case 7 To 12 : _blau = "33"
                        Case 13 To 18 : _blau = "00"
                    End Select
                End If

                str = "#" & rot & _grün & _blau
                pallet_colors((i - 1) * 12 + q)._name = str
                pallet_colors((i - 1) * 12 + q).Color = ColorTranslator.FromHtml(str)
                pallet_colors((i - 1) * 12 + q)._x = q
                pallet_colors((i - 1) * 12 + q)._y = i
            Next
        Next
    End Sub

    Public Function color_in_pallet(ByVal e As Color) As Integer
        For i As Integer = 1 To 216
            ' Matching uses ARGB values, so a named colour matches an entry with the same
            ' components; no match returns 0.
            If pallet_colors(i).Color.ToArgb = e.ToArgb Then
                Return i
            End If
        Next
        Return 0
    End Function
    Public Function ShowColorPicker(ByVal color As Color) As Color
        startColor = color
        Dim frmPicker As New ColorPickerForm
        ' Any other dialog result returns startColor.
        If frmPicker.ShowDialog = DialogResult.OK Then
            Return selectedColor
        End If
        Return startColor
    End Function

    Public Function SysColorToHex(ByVal Farbe As System.Drawing.Color) As String
        ' "RRGGBB", e.g. "FF8000"; ToHtml would give a known colour's name.
        SysColorToHex = Farbe.R.ToString("X2") & Farbe.G.ToString("X2") & Farbe.B.ToString("X2")
    End Function

    Public Function HexToSysColor(ByVal MyHex As String) As System.Drawing.Color
        ' Empty or "no" returns the default Color. Otherwise the first two characters are dropped
        ' and the next six are read as RRGGBB, with Red on a parse failure.
        If MyHex = String.Empty Or MyHex = "no" Then Exit Function
        MyHex = Mid(UCase(MyHex), 3, 6)
        Try
            HexToSysColor = System.Drawing.ColorTranslator.FromHtml("#" & MyHex)
        Catch ex As Exception
            Return System.Drawing.Color.Red
        End Try
    End Function
    Public Function HexToSysColor_html(ByVal MyHex As String) As Color
        ' The whole string goes to FromHtml unchanged, e.g. "#FF8000", and a parse failure returns
        ' Red.
        If MyHex = String.Empty Or MyHex = "no" Then Exit Function
        Dim tmpcolor As Color
        Try
            tmpcolor = Drawing.ColorTranslator.FromHtml(MyHex)
        Catch ex As Exception
            Return System.Drawing.Color.Red
        End Try
        Return tmpcolor

    End Function
End Module
