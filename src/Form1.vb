' Generates simulated nested score data. The user picks 1 to 5 levels, a grand mean, and a count
' and standard deviation for each level, and the form writes one normally distributed score for
' each individual at the deepest level. The level dropdown relabels and enables the input boxes,
' and the first button only stores the output path in TextBox17. The generate button then reads
' every input and draws each level's values around its parent's value using random_norm. It writes
' a data file of the deepest-level scores plus a companion .log file listing each group's
' population mean and SD.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Only Button3_Click assigns this field; the dropdown handler declares a local with the same
    ''' name, so changing the selection leaves the field as it was.
    ''' </summary>
    Dim NLevels As Integer
    ''' <summary>
    ''' Grand mean, read from TextBox1 on each generate; every level-1 draw is centred on it.
    ''' </summary>
    Dim GMean As Single

    ''' <summary>
    ''' Randomize seeds Rnd from the system timer, so each launch gives a different sequence;
    ''' without it Rnd would repeat the same sequence on every run and random_norm would repeat its
    ''' scores.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Randomize()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Adapts the input area to the chosen level count. The deepest chosen level's count label
    ''' reads "# of Individuals" and every shallower one reads "# of Groups", and only the box pairs
    ''' for levels 1 up to the chosen count are enabled. The pairs, as Button3_Click reads them as
    ''' count then SD, are TextBox3/2, 6/7, 9/10, 12/13 and 15/16.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' This local hides the field, so the choice here drives only the layout.
        Dim NLevels As Integer

        NLevels = CInt(ComboBox1.Text)

        ' Example: choosing 3 makes Label12 read "# of Individuals", enables the boxes through
        ' TextBox9/10, and disables levels 4 and 5. A number outside 1 to 5 matches no case and
        ' leaves the form unchanged.
        Select Case NLevels
            Case 1
                Label5.Text = "# of Individuals"
                Label8.Text = "# of Groups"
                Label12.Text = "# of Groups"
                Label16.Text = "# of Groups"
                Label20.Text = "# of Groups"
                TextBox2.Enabled = True
                TextBox3.Enabled = True
                TextBox6.Enabled = False
                TextBox7.Enabled = False
                TextBox9.Enabled = False
                TextBox10.Enabled = False
                TextBox12.Enabled = False
                TextBox13.Enabled = False
                TextBox15.Enabled = False
                TextBox16.Enabled = False
            Case 2
                Label5.Text = "# of Groups"
                Label8.Text = "# of Individuals"
                Label12.Text = "# of Groups"
                Label16.Text = "# of Groups"
                Label20.Text = "# of Groups"
                TextBox2.Enabled = True
                TextBox3.Enabled = True
                TextBox6.Enabled = True
                TextBox7.Enabled = True
                TextBox9.Enabled = False
                TextBox10.Enabled = False
                TextBox12.Enabled = False
                TextBox13.Enabled = False
                TextBox15.Enabled = False
                TextBox16.Enabled = False
            Case 3
                Label5.Text = "# of Groups"
                Label8.Text = "# of Groups"
                Label12.Text = "# of Individuals"
                Label16.Text = "# of Groups"
                Label20.Text = "# of Groups"
                TextBox2.Enabled = True
                TextBox3.Enabled = True
                TextBox6.Enabled = True
                TextBox7.Enabled = True
                TextBox9.Enabled = True
                TextBox10.Enabled = True
                TextBox12.Enabled = False
                TextBox13.Enabled = False
                TextBox15.Enabled = False
                TextBox16.Enabled = False
            Case 4
                Label5.Text = "# of Groups"
                Label8.Text = "# of Groups"
                Label12.Text = "# of Groups"
                Label16.Text = "# of Individuals"
                Label20.Text = "# of Groups"
                TextBox2.Enabled = True
                TextBox3.Enabled = True
                TextBox6.Enabled = True
                TextBox7.Enabled = True
                TextBox9.Enabled = True
                TextBox10.Enabled = True
                TextBox12.Enabled = True
                TextBox13.Enabled = True
                TextBox15.Enabled = False
                TextBox16.Enabled = False
            Case 5
                Label5.Text = "# of Groups"
                Label8.Text = "# of Groups"
                Label12.Text = "# of Groups"
                Label16.Text = "# of Groups"
                Label20.Text = "# of Individuals"
                TextBox2.Enabled = True
                TextBox3.Enabled = True
                TextBox6.Enabled = True
                TextBox7.Enabled = True
                TextBox9.Enabled = True
                TextBox10.Enabled = True
                TextBox12.Enabled = True
                TextBox13.Enabled = True
                TextBox15.Enabled = True
                TextBox16.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Only records the chosen path; no file is created until generation, and a path typed straight
    ''' into TextBox17 works the same way. Cancel leaves the text as it was.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveFileDialog1.Filter = "Score data file (*.dat)|*.dat|All Files (*.*)|*.*"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso SaveFileDialog1.FileName.Length > 0 Then
            TextBox17.Text = SaveFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Each case fills one level's array completely before drawing the next level, because every
    ''' child value is its parent's value plus scaled noise. Only the deepest level goes to the data
    ''' file; the shallower levels appear only in the log.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ind As Integer
        Dim nTotal As Integer
        Dim slog As String
        Dim i, ii As Integer
        ' One loop counter per nesting depth, up to the five-level case.
        Dim iii, iiii, iiiii As Integer
        Dim VarT As String
        ' Per-level count and SD, indexed 1 to 5; element 0 is never used.
        Dim Ng() As Integer
        Dim SDg() As Single

        ' One array family per case: the letter matches the level count and the digit gives the
        ' depth. Each dimension is sized to its group count and indexed from 1.
        Dim A1() As Single

        Dim B1() As Single
        Dim B2(,) As Single

        Dim C1() As Single
        Dim C2(,) As Single
        Dim C3(,,) As Single

        Dim D1() As Single
        Dim D2(,) As Single
        Dim D3(,,) As Single
        Dim D4(,,,) As Single

        Dim E1() As Single
        Dim E2(,) As Single
        Dim E3(,,) As Single
        Dim E4(,,,) As Single
        Dim E5(,,,,) As Single

        Try
            ' Blank or non-numeric text here throws before either file is opened and goes straight
            ' to the Catch.
            NLevels = CInt(ComboBox1.Text)
            GMean = CSng(TextBox1.Text)
            ' Output mode creates the file or overwrites an existing one. File number 1 is the
            ' data file and number 2 the log; every PrintLine below writes to one of these
            ' numbers.
            FileOpen(1, TextBox17.Text, OpenMode.Output)
            Dim filenameNoExtension = System.IO.Path.GetFileNameWithoutExtension(TextBox17.Text)
            Dim filenameDir = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(TextBox17.Text))
            ' The log shares the data file's folder and base name, with a .log extension:
            ' scores.dat gives scores.log beside it.
            slog = filenameDir & "\" & filenameNoExtension & ".log"
            FileOpen(2, slog, OpenMode.Output)

            ReDim Ng(5)
            ReDim SDg(5)
            nTotal = 1
            ' Boxes for levels deeper than NLevels are never read, but any enabled box holding
            ' invalid text throws and reaches the Catch.
            For i = 1 To NLevels
                Select Case i
                    Case 1
                        Ng(i) = CInt(TextBox3.Text)
                        SDg(i) = CSng(TextBox2.Text)
                    Case 2
                        Ng(i) = CInt(TextBox6.Text)
                        SDg(i) = CSng(TextBox7.Text)
                    Case 3
                        Ng(i) = CInt(TextBox9.Text)
                        SDg(i) = CSng(TextBox10.Text)
                    Case 4
                        Ng(i) = CInt(TextBox12.Text)
                        SDg(i) = CSng(TextBox13.Text)
                    Case 5
                        Ng(i) = CInt(TextBox15.Text)
                        SDg(i) = CSng(TextBox16.Text)
                End Select
                nTotal = nTotal * Ng(i)
            Next i
            ' A level count below 1 matches no case, so both files are created and closed empty.
            ' Above 5 the loop above has already failed, as Ng has no level 6.
            Select Case NLevels
                Case 1
                    ' With one level every individual is drawn directly around GMean with SDg(1),
                    ' and the last column is just the individual's number.
                    ReDim A1(Ng(1))
                    For i = 1 To Ng(1)
                        A1(i) = random_norm() * SDg(1) + GMean
                        ind = ind + 1
                        ' Each data line holds a running index, the score with six decimals, and
                        ' the group indices from outermost to innermost, all separated by tabs.
                        ' "########" prints the index without padding.
                        VarT = Format(ind, "########") & vbTab & Format(A1(i), "0.000000") & vbTab & i
                        PrintLine(1, VarT)
                    Next i
                    VarT = "Level 1 Population mean/SD"
                    PrintLine(2, VarT)
                    ' Plain concatenation uses the default text form of the numbers, not a fixed
                    ' number of decimals.
                    VarT = GMean & " / " & SDg(1)
                    PrintLine(2, VarT)
                    Exit Select
                Case 2
                    ' B1 holds the mean of each level-1 group, drawn around GMean.
                    ReDim B1(Ng(1))
                    For i = 1 To Ng(1)
                        B1(i) = random_norm() * SDg(1) + GMean
                    Next i
                    VarT = "Level 1 Population mean/SD"
                    PrintLine(2, VarT)
                    VarT = GMean & " / " & SDg(1)
                    PrintLine(2, VarT)
                    PrintLine(2)

                    VarT = "Level 2 Population mean/SD"
                    PrintLine(2, VarT)

                    ReDim B2(Ng(1), Ng(2))
                    For i = 1 To Ng(1)
                        ' For each group the log shows its drawn mean and the SD its members are
                        ' drawn with.
                        VarT = "Group " & i & vbTab & B1(i) & " / " & SDg(2)
                        PrintLine(2, VarT)
                        For ii = 1 To Ng(2)
                            ' Example: B1(2) = 53.1, SDg(2) = 4 and a random_norm result of -0.5
                            ' give 53.1 - 2 = 51.1.
                            B2(i, ii) = random_norm() * SDg(2) + B1(i)
                            ind = ind + 1
                            ' ind keeps counting across groups. With Ng(1) = 3 and Ng(2) = 4,
                            ' group 1 gets indices 1 to 4, group 2's first member gets 5, and the
                            ' file ends with 12 lines.
                            VarT = Format(ind, "########") & vbTab & Format(B2(i, ii), "0.000000") & vbTab & i & vbTab & ii
                            PrintLine(1, VarT)
                        Next ii
                    Next i

                    Exit Select
                Case 3
                    ReDim C1(Ng(1))
                    For i = 1 To Ng(1)
                        C1(i) = random_norm() * SDg(1) + GMean
                    Next i
                    VarT = "Level 1 Population mean/SD"
                    PrintLine(2, VarT)
                    VarT = GMean & " / " & SDg(1)
                    PrintLine(2, VarT)
                    PrintLine(2)

                    VarT = "Level 2 Population mean/SD"
                    PrintLine(2, VarT)

                    ' C2 holds the level-2 group means; they are logged as the centres for level 3
                    ' but are not written to the data file.
                    ReDim C2(Ng(1), Ng(2))

                    For i = 1 To Ng(1)
                        VarT = "Group " & i & vbTab & C1(i) & " / " & SDg(2)
                        PrintLine(2, VarT)

                        For ii = 1 To Ng(2)
                            C2(i, ii) = random_norm() * SDg(2) + C1(i)
                        Next ii
                    Next i

                    PrintLine(2)
                    VarT = "Level 3 Population mean/SD"
                    PrintLine(2, VarT)

                    ReDim C3(Ng(1), Ng(2), Ng(3))
                    For i = 1 To Ng(1)
                        For ii = 1 To Ng(2)
                            ' The group label is the path of indices, such as "2/3" for the third
                            ' subgroup of group 2.
                            VarT = "Group " & i & "/" & ii & vbTab & C2(i, ii) & " / " & SDg(3)
                            PrintLine(2, VarT)
                            For iii = 1 To Ng(3)
                                C3(i, ii, iii) = random_norm() * SDg(3) + C2(i, ii)
                                ind = ind + 1
                                ' Three index columns follow the score, one per level.
                                VarT = Format(ind, "########") & vbTab & Format(C3(i, ii, iii), "0.000000") & vbTab & i & vbTab & ii & vbTab & iii
                                PrintLine(1, VarT)
                            Next iii
                        Next ii
                    Next i

                    Exit Select
                Case 4
                    ReDim D1(Ng(1))
                    For i = 1 To Ng(1)
                        D1(i) = random_norm() * SDg(1) + GMean
                    Next i
                    VarT = "Level 1 Population mean/SD"
                    PrintLine(2, VarT)
                    VarT = GMean & " / " & SDg(1)
                    PrintLine(2, VarT)
                    PrintLine(2)

                    VarT = "Level 2 Population mean/SD"
                    PrintLine(2, VarT)

                    ' Each deeper array repeats all the parent dimensions, so a value can always
                    ' find its parent by dropping its last index.
                    ReDim D2(Ng(1), Ng(2))

                    For i = 1 To Ng(1)
                        VarT = "Group " & i & vbTab & D1(i) & " / " & SDg(2)
                        PrintLine(2, VarT)

                        For ii = 1 To Ng(2)
                            D2(i, ii) = random_norm() * SDg(2) + D1(i)
                        Next ii
                    Next i
                    PrintLine(2)
                    VarT = "Level 3 Population mean/SD"
                    PrintLine(2, VarT)

                    ReDim D3(Ng(1), Ng(2), Ng(3))

                    For i = 1 To Ng(1)
                        For ii = 1 To Ng(2)
                            VarT = "Group " & i & "/" & ii & vbTab & D2(i, ii) & " / " & SDg(3)
                            PrintLine(2, VarT)
                            For iii = 1 To Ng(3)
                                D3(i, ii, iii) = random_norm() * SDg(3) + D2(i, ii)
                            Next iii
                        Next ii
                    Next i

                    PrintLine(2)
                    VarT = "Level 4 Population mean/SD"
                    PrintLine(2, VarT)

                    ReDim D4(Ng(1), Ng(2), Ng(3), Ng(4))

                    For i = 1 To Ng(1)
                        For ii = 1 To Ng(2)
                            For iii = 1 To Ng(3)
                                ' Four-level groups are labelled with three indices, such as
                                ' "1/2/3".
                                VarT = "Group " & i & "/" & ii & "/" & iii & vbTab & D3(i, ii, iii) & " / " & SDg(4)
                                PrintLine(2, VarT)
                                For iiii = 1 To Ng(4)
                                    D4(i, ii, iii, iiii) = random_norm() * SDg(4) + D3(i, ii, iii)
                                    ind = ind + 1
                                    ' The line ends with four index columns. The total count of
                                    ' lines is Ng(1)*Ng(2)*Ng(3)*Ng(4).
                                    VarT = Format(ind, "########") & vbTab & Format(D4(i, ii, iii, iiii), "0.000000") & vbTab & i & vbTab & ii & vbTab & iii & vbTab & iiii
                                    PrintLine(1, VarT)
                                Next iiii
                            Next iii
                        Next ii
                    Next i
                    Exit Select
                Case 5
                    ' The five-level case follows the same pattern one step deeper; E5 alone holds
                    ' the product of all five counts, so 10 per level means 100,000 values in
                    ' memory.
                    ReDim E1(Ng(1))
                    For i = 1 To Ng(1)
                        E1(i) = random_norm() * SDg(1) + GMean
                    Next i
                    VarT = "Level 1 Population mean/SD"
                    PrintLine(2, VarT)
                    VarT = GMean & " / " & SDg(1)
                    PrintLine(2, VarT)
                    PrintLine(2)

                    VarT = "Level 2 Population mean/SD"
                    PrintLine(2, VarT)

                    ReDim E2(Ng(1), Ng(2))

                    For i = 1 To Ng(1)
                        VarT = "Group " & i & vbTab & E1(i) & " / " & SDg(2)
                        PrintLine(2, VarT)

                        For ii = 1 To Ng(2)
                            E2(i, ii) = random_norm() * SDg(2) + E1(i)
                        Next ii
                    Next i

                    PrintLine(2)
                    VarT = "Level 3 Population mean/SD"
                    PrintLine(2, VarT)

                    ReDim E3(Ng(1), Ng(2), Ng(3))

                    For i = 1 To Ng(1)
                        For ii = 1 To Ng(2)
                            VarT = "Group " & i & "/" & ii & vbTab & E2(i, ii) & " / " & SDg(3)
                            PrintLine(2, VarT)
                            For iii = 1 To Ng(3)
                                E3(i, ii, iii) = random_norm() * SDg(3) + E2(i, ii)
                            Next iii
                        Next ii
                    Next i

                    PrintLine(2)
                    VarT = "Level 4 Population mean/SD"
                    PrintLine(2, VarT)

                    ReDim E4(Ng(1), Ng(2), Ng(3), Ng(4))

                    For i = 1 To Ng(1)
                        For ii = 1 To Ng(2)
                            For iii = 1 To Ng(3)
                                VarT = "Group " & i & "/" & ii & "/" & iii & vbTab & E3(i, ii, iii) & " / " & SDg(4)
                                PrintLine(2, VarT)
                                For iiii = 1 To Ng(4)
                                    E4(i, ii, iii, iiii) = random_norm() * SDg(4) + E3(i, ii, iii)
                                Next iiii
                            Next iii
                        Next ii
                    Next i

                    PrintLine(2)
                    VarT = "Level 5 Population mean/SD"
                    PrintLine(2, VarT)

                    ReDim E5(Ng(1), Ng(2), Ng(3), Ng(4), Ng(5))

                    For i = 1 To Ng(1)
                        For ii = 1 To Ng(2)
                            For iii = 1 To Ng(3)
                                For iiii = 1 To Ng(4)
                                    ' The log lists every level-4 group with the mean its
                                    ' individuals are drawn around.
                                    VarT = "Group " & i & "/" & ii & "/" & iii & "/" & iiii & vbTab & E4(i, ii, iii, iiii) & " / " & SDg(5)
                                    PrintLine(2, VarT)
                                    For iiiii = 1 To Ng(5)
                                        E5(i, ii, iii, iiii, iiiii) = random_norm() * SDg(5) + E4(i, ii, iii, iiii)
                                        ind = ind + 1
                                        ' The line ends with five index columns, one per level.
                                        VarT = Format(ind, "########") & vbTab & Format(E5(i, ii, iii, iiii, iiiii), "0.000000") & vbTab & i & vbTab & ii & vbTab & iii & vbTab & iiii & vbTab & iiiii
                                        PrintLine(1, VarT)
                                    Next iiiii
                                Next iiii
                            Next iii
                        Next ii
                    Next i

                    Exit Select
            End Select

            ' Both files are closed before the success message, so their contents are written out
            ' by the time it appears.
            FileClose(1)
            FileClose(2)

        Catch
            ' FileClose with no arguments closes every file opened with FileOpen, so whichever of
            ' the two handles got opened is released. Lines written before the failure remain in
            ' the files.
            FileClose()
            MsgBox("Incomplete or Incorrect input. Please check the inputs.", , "Error")
            ' Leaving here skips the success message below.
            Exit Sub
        End Try


        MsgBox("Score data have been generated!")
    End Sub

    ''' <summary>
    ''' Returns one standard normal value, with mean 0 and SD 1, by the ratio-of-uniforms method. It
    ''' picks a point (u, v) and accepts it only inside the region v^2 &lt; -4 u^2 ln u, then
    ''' returns v/u. Callers scale the result by a level SD and shift it by a mean.
    ''' </summary>
    Private Function random_norm() As Single

        Dim A, B, C, D As Single
        Dim x As Single
        Dim y As Single
        Dim R As Single
        Dim R1, R2 As Single
        Dim u, v As Single

        ' C and D shift the point, A and B weight the quadratic R computed below, and R1 and R2
        ' are the two thresholds R is compared with.
        C = 0.449871
        D = -0.386595
        A = 0.196
        B = 0.25472
        R1 = 0.027846
        R2 = 0.27846

again:
        u = Rnd()
        v = Rnd()
        ' Maps v from [0, 1) to [-0.8578, 0.8578) so that v/u, and with it the result, can be
        ' negative as well as positive.
        v = 1.7156 * (v - 0.5)
        x = u - C
        y = System.Math.Abs(v) - D
        R = x ^ 2 + y * (A * y - B * x)
        ' A small R accepts the point without computing the logarithm.
        If R < R1 Then GoTo ex
        ' A large R rejects the point at once and draws a new pair.
        If R > R2 Then GoTo again
        ' Between the thresholds the exact region test decides; a point that fails it loops back
        ' for a fresh pair.
        If v ^ 2 < -4 * System.Math.Log(u) * u ^ 2 Then GoTo ex
        GoTo again

ex:

        ' Example: u = 0.5 and v = 0.3 pass the exact test, since 0.09 < -4 * ln(0.5) * 0.25 ≈
        ' 0.693, and give 0.3 / 0.5 = 0.6.
        random_norm = v / u

    End Function
End Class
