Imports Xunit

' Drives Form1 as the program starts it: shown, so that Form1_Load makes the columns, then
' a VIN typed into TextBox1 and the ↓ button clicked. Needs a display (xvfb-run).
Public Class Form1Tests
    Private Shared Function ShowForm() As Form1
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Sub Decode(form As Form1, vin As String)
        form.TextBox1.Text = vin
        form.Button1.PerformClick()
    End Sub

    Private Shared Function Cells(row As ListViewItem) As String()
        Return row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub EachVinAddsARowOfItsDecodedCodes()
        Using form = ShowForm()
            Assert.Equal({"Model", "Wheelbase", "Engine", "Gearbox", "Year"},
                         form.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))

            Decode(form, "SALLDHM87XA123456")
            Decode(form, "SALLTGM23ZA123456")
            Decode(form, " SALLDHM87XA123456 ")

            Dim rows = form.ListView1.Items.Cast(Of ListViewItem).Select(AddressOf Cells).ToArray()
            Assert.Equal(3, rows.Length)
            Dim first = rows(0)
            Assert.Equal({"Ninety, One Ten, 127, Defender", "110″ (L/R)", "2.5L, inline 5 cylinder, turbo-diesel (Td5) EGR"}, first.Take(3))
            Assert.Equal({"LT77 5 Speed Manual / Right Hand Drive", "LT77S 5 Speed Manual / Right Hand Drive",
                          "LT85 5 Speed Manual / Right Hand Drive", "R380 5 Speed Manual / Right Hand Drive",
                          "PG1 5 speed5 Speed Manual / Right Hand Drive"}, Split(first(3), vbCrLf))
            Assert.Equal("1999", first(4))
            ' Year code Z has no Case, so its cell stays blank.
            Assert.Equal({"Discovery Series II", "100″ (Discovery)", "4.0L, V8Efi, High Compression with Cat",
                          "Chrysler 747 3 speed Auto / Right Hand Drive" & vbCrLf & "ZF 4 speed Auto / Right Hand Drive", ""}, rows(1))
            ' Spaces around the VIN do not shift the positions read.
            Assert.Equal(first, rows(2))
        End Using
    End Sub

    <Fact>
    Public Sub WrongLengthShowsAMessageAndAddsNoRow()
        Using form = ShowForm()
            Dim message As String = Nothing
            ' MsgBox is modal: this timer runs inside its loop, reads the text and closes it.
            Using timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        For Each box As Form In Application.OpenForms
                            If box IsNot form Then
                                timer.Stop()
                                ' Mono's MessageBoxForm keeps its text in this field.
                                message = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                box.Close()
                                Exit For
                            End If
                        Next
                    End Sub
                timer.Start()
                Decode(form, "SALLDHM87XA12345")
            End Using

            Assert.Equal("VIN wrong Length", message)
            Assert.Empty(form.ListView1.Items)
        End Using
    End Sub
End Class
