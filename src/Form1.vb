' A single Windows form that decodes a 17-character vehicle identification number typed into
' TextBox1 and appends one row per decode to ListView1. Form1_Load must run first, because it
' switches the list to details view and creates the five columns that each row fills.
' Button1_Click checks the length and then calls Vindecode, which reads the text box again on its
' own. Vindecode cuts fixed character positions out of the trimmed text, maps each through a
' lookup table to display text, and adds the results as a new row.
Option Explicit On

Public Class Form1
    ''' <summary>
    ''' Gatekeeper for decoding: only input whose trimmed length is exactly 17 reaches Vindecode, so
    ''' the fixed Substring offsets there never run past the end of the string.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only the trimmed length is checked. Vindecode reads the same trimmed text, so its
        ' character positions count from the first character that is not a space.
        If TextBox1.Text.Trim.Length = 17 Then
            Dim s As String = TextBox1.Text.Trim.Substring(0, 11)
            Dim byt As Byte()
            Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder
            byt = System.Text.Encoding.ASCII.GetBytes(s)

            For i As Integer = 0 To byt.Length - 1
                sb.Append(byt(i).ToString("x"))
            Next

            ' Vindecode takes no arguments and reads TextBox1 itself, so the text must not change
            ' between the length check above and this call.
            Call Vindecode()
        Else
            ' On a wrong length nothing is added to the list and earlier rows stay as they were.
            MsgBox("VIN wrong Length")
        End If

    End Sub

    ''' <summary>
    ''' Each call appends a new row and never clears earlier ones, so decoding the same VIN twice
    ''' shows two identical rows.
    ''' </summary>
    Private Sub Vindecode()
        Dim VIN As String = TextBox1.Text.Trim
        ' Offsets are zero-based, and only the characters at indices 3 to 9 are read, with index 6
        ' skipped. For example, "XXXLDHA87AA123456" gives Type "LD", wheelCode "H", eng "8", trans
        ' "7" and Year "A". That decodes to the model list for LD, "110″ (L/R)", the Td5 engine
        ' text, the right-hand-drive five-speed manual list, and "2010".
        Dim Type As String = VIN.Substring(3, 2)
        Dim wheelCode As String = VIN.Substring(5, 1)
        Dim eng As String = VIN.Substring(7, 1)
        Dim trans As String = VIN.Substring(8, 1)
        Dim Year As String = VIN.Substring(9, 1)

        ' Each result starts empty, so a code with no matching Case leaves an empty cell in its
        ' column instead of failing.
        Dim Model As String = ""
        Dim wheel As String = ""
        Dim engine As String = ""
        Dim tranny As String = ""
        Dim yeah As String = ""

        ' The two-character model code is matched as a whole. Any pair not listed here, including
        ' one whose case does not match, leaves Model empty, and the row then has a blank first
        ' cell.
        Select Case Type
            Case "LB"
                Model = "Series III"
            Case "LD"
                Model = "Ninety, One Ten, 127, Defender"
            Case "LH"
                Model = "Range Rover"
            Case "LJ"
                Model = "Discovery"
            Case "LM"
                Model = "Range Rover L322"
            Case "LN"
                Model = "Freelander"
            Case "LP"
                Model = "Range Rover (P38A)"
            Case "LT"
                Model = "Discovery Series II"
        End Select
        ' The wheelbase code is not narrowed by Model. One letter covers several models, so the
        ' text lists every candidate on its own line, joined with vbCrLf.
        Select Case wheelCode
            Case "A"
                wheel = "Series III 88″" & vbCrLf & "Defender 90″ extra heavy duty" & vbCrLf & "Range Rover Classic 100″" & vbCrLf & "Range Rover (38A) 108″" & vbCrLf & "Freelander"
            Case "B"
                wheel = "Series III 88″ Lightweight" & vbCrLf & "Defender 110″ extra heavy duty" & vbCrLf & "Range Rover Classic LSE 108″" & vbCrLf & "Freelander Commercial"
            Case "C"
                wheel = "Series III 109″" & vbCrLf & "Defender 130″ extra heavy duty"
            Case "D"
                wheel = "Series III 109″"
            Case "G"
                wheel = "100″ (Discovery)"
            Case "H"
                wheel = "110″ (L/R)"
            Case "K"
                wheel = "130″ (L/R)"
            Case "M"
                wheel = "Special Build"
            Case "R"
                wheel = "110″ (24 volt)"
            Case "S"
                wheel = "90″ (24 volt)"
            Case "V"
                wheel = "90″ (L/R)"
        End Select
        ' As with wheelbase, codes that mean different engines in different model ranges list
        ' every candidate on separate lines. The user has to pick the right one from the Model
        ' column.
        Select Case eng
            Case "A"
                engine = "1.8L, inline 4 cylinder, ‘K’ Series, High Compression Unleaded"
            Case "B"
                engine = "2.5L, inline 4 cylinder, turbo-diesel" + vbCrLf + "19J 2.0L, inline 4 cylinder, ‘L’ Series, turbo-diesel"
            Case "C"
                engine = "2.5L, inline 4 cylinder, diesel" + vbCrLf + "12J 1.8L, inline 4 cylinder, ‘K’ Series, Low Compression Unleaded"
            Case "D"
                engine = "2.5L, inline 4 cylinder, petrol" + vbCrLf + "17H 1.8L, inline 4 cylinder, ‘K’ Series, Low Compression Leaded"
            Case "E"
                engine = "3.5L, V8 carb, petrol, High Compression" + vbCrLf + "2.4L, inline 4 cylinder, VM Diesel" + vbCrLf + "2.0L, inline 4 cylinder, BMW M47 (Td4), diesel"
            Case "F"
                engine = "2.5L, inline 4 cylinder, turbo-diesel (200Tdi/300Tdi) non EGR/cat, 11L or 16L" + vbCrLf + "1.8L, inline 4 cylinder, ‘K’ Series, High Compression Leaded"
            Case "G"
                engine = "2.25L, inline 4 cylinder, diesel" + vbCrLf + "2.5L, V6, ‘KV6’ Series, Unleaded"
            Case "H"
                engine = "2.25L, inline 4 cylinder, petrol" + vbCrLf + "2.5L, V6, ‘KV6’ Series, Leaded"
            Case "J"
                engine = "4.6L, V8 Efi, petro" + vbCrLf + "2.5L, V6, ‘KV6’ Series, Ethanol"
            Case "L"
                engine = "3.5L, V8 Efi, petrol"
            Case "M"
                engine = "3.9 & 4.0L, V8 Efi, petrol"
            Case "N"
                engine = "2.5L, inline 4 cylinder, VM Diesel"
            Case "P"
                engine = "2.6L, inline 6 cylinder, IOE petrol"
            Case "V"
                engine = "3.5L, V8 carb, petrol, Low Compression"
            Case "W"
                engine = "2.5L, inline 6 cylinder, BMW Diesel"
            Case "Y"
                engine = "2.0L, inline 4 cylinder Mpi, petrol"
            Case "1"
                engine = "4.0L, V8Efi, Low Compression with Cat"
            Case "2"
                engine = "4.0L, V8Efi, High Compression with Cat"
            Case "3"
                engine = "4.0L, V8Efi, Low Compression without Cat"
            Case "6"
                engine = "2.5L, inline 4 cylinder, turbo-diesel (200Tdi/300Tdi) EGR/cat"
            Case "8"
                engine = "2.5L, inline 5 cylinder, turbo-diesel (Td5) EGR"
            Case "9"
                engine = "2.5L, inline 5 cylinder, turbo-diesel (Td5) EGR without Cat (Disco II)" + vbCrLf + "2.8L, inline 6 cylinder, M52 BMW petro"
        End Select
        ' Each gearbox code also gives the drive side. Odd digits 1, 3, 5 and 7 are right-hand
        ' drive and even digits 2, 4, 6 and 8 are left-hand drive, so codes come in pairs: 3 and 4
        ' name the same gearboxes, one for each side.
        Select Case trans
            Case "1"
                tranny = "Series III 4 speed / Right Hand Drive" + vbCrLf + "LT95 4 speed / Right Hand Drive" + vbCrLf + "JATCO 5 speed Auto / Right Hand Drive"
            Case "2"
                tranny = "Series III 4 speed / Left Hand Drive" + vbCrLf + "LT95 4 speed / Left Hand Drive" + vbCrLf + "JATCO 5 speed Auto / Left Hand Drive"
            Case "3"
                tranny = "Chrysler 747 3 speed Auto / Right Hand Drive" + vbCrLf + "ZF 4 speed Auto / Right Hand Drive"
            Case "4"
                tranny = "Chrysler 747 3 speed Auto / Left Hand Drive" + vbCrLf + "ZF 4 speed Auto / Left Hand Drive"
            Case "5"
                tranny = "RHD 4 speed gearbox + overdrive"
            Case "6"
                tranny = "LHD 4 speed gearbox + overdrive"
            Case "7"
                tranny = "LT77 5 Speed Manual / Right Hand Drive" + vbCrLf + "LT77S 5 Speed Manual / Right Hand Drive" + vbCrLf + "LT85 5 Speed Manual / Right Hand Drive" + vbCrLf + "R380 5 Speed Manual / Right Hand Drive" + vbCrLf + "PG1 5 speed5 Speed Manual / Right Hand Drive"
            Case "8"
                tranny = "LT77 5 Speed Manual / Left Hand Drive" + vbCrLf + "LT77S 5 Speed Manual / Left Hand Drive" + vbCrLf + "LT85 5 Speed Manual / Left Hand Drive" + vbCrLf + "R380 5 Speed Manual / Left Hand Drive" + vbCrLf + "PG1 5 speed5 Speed Manual / Left Hand Drive"
        End Select
        ' The year letter can be ambiguous. For E through J the table gives two years 26 apart (E
        ' is "1988 or 2014"), while A and K through Y, and the digits, give a single year. The
        ' year is not matched against the other fields.
        Select Case Year
            Case "A"
                yeah = "2010"
            Case "B"
                yeah = "Ser. III CSW or R/R Phase II, or 90/110 face lift to 1987 M/Y" + vbCrLf + "2011"
            Case "C"
                yeah = "R/R 1986 M/Y or 2012"
            Case "D"
                yeah = "R/R 1987 M/Y or 2013"
            Case "E"
                yeah = "1988 or 2014"
            Case "F"
                yeah = "1989 or 2015"
            Case "G"
                yeah = "1990 or 2016"
            Case "H"
                yeah = "1991 or 2017"
            Case "J"
                yeah = "1992 or 2018"
            Case "K"
                yeah = "1993"
            Case "L"
                yeah = "1994"
            Case "M"
                yeah = "1995"
            Case "T"
                yeah = "1996"
            Case "V"
                yeah = "1997"
            Case "W"
                yeah = "1998"
            Case "X"
                yeah = "1999"
            Case "Y"
                yeah = "2000"
            Case "1"
                yeah = "2001"
            Case "2"
                yeah = "2002"
            Case "3"
                yeah = "2003"
            Case "4"
                yeah = "2004"
            Case "5"
                yeah = "2005"
            Case "6"
                yeah = "2006"
            Case "7"
                yeah = "2007"
            Case "8"
                yeah = "2008"
            Case "9"
                yeah = "2009"
        End Select


        ' The first column comes from the item text and the rest from SubItems, in the order
        ' wheel, engine, tranny, yeah. This must match the column order created in Form1_Load, or
        ' values land under the wrong headers. After each add, the columns are resized to their
        ' content, replacing the width of 100 set at load.
        Dim tmp = New ListViewItem(Model)
        tmp.SubItems.AddRange(New String() {wheel, engine, tranny, yeah})
        ListView1.Items.Add(tmp)
        ' resize
        ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)

    End Sub

    ''' <summary>
    ''' Sets up the list once when the form loads. Vindecode depends on these five columns existing
    ''' before any row is added.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListView1.View = View.Details
        ListView1.GridLines = True
        ListView1.FullRowSelect = True
        Me.ListView1.Columns.Add("Model", 100)
        Me.ListView1.Columns.Add("Wheelbase", 100)
        Me.ListView1.Columns.Add("Engine", 100)
        Me.ListView1.Columns.Add("Gearbox", 100)
        Me.ListView1.Columns.Add("Year", 100)
    End Sub
End Class
