' Lets the user choose a cup and season, pick a group or knock-out match, and save its score back
' into the cup's text data file. Choosing a season sets the shared file_to_edit and cup_type and,
' for international cups, loads country_list from countries.txt. The group and knock-out handlers
' then read that shared state, and the round picked in ComboBox_round, to show team names, flags
' and current goals. Both save handlers copy the file line by line into text_to_replace, replace
' one match line, rewrite the whole file, and call ChangeRound so the display is rebuilt from the
' saved file.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class frmCL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the chosen cup, reloads the country table when needed, then resets the form and
    ''' reloads the round names for the new file.
    ''' </summary>
    Private Sub ComboBox_season_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_season.SelectedIndexChanged

        ' Until once is True, selection changes here load nothing.
        If once = False Then Exit Sub

        Dim f As Integer, r As StreamReader, temp() As String, temp_str As String

        ' cups_info rows run from 0 to files_count - 1, with columns name, season, file name and
        ' cup type. If several rows match, the last one wins; if none match, file_to_edit and
        ' cup_type keep their previous values.
        For f = 1 To files_count
            If cups_info(f - 1, 0) = ComboBox_name.Text And cups_info(f - 1, 1) = ComboBox_season.Text Then
                file_to_edit = cups_info(f - 1, 2)
                cup_type = cups_info(f - 1, 3)
            End If
        Next

        ' countries.txt is read twice: the first pass counts the lines before "--end--" so the
        ' array can be sized, and the second pass fills it.
        If cup_type = "international" Then
            r = New StreamReader(path_main & "\data\countries.txt")
            temp_str = r.ReadLine()
            f = 0
            Do While temp_str <> "--end--"
                f = f + 1
                temp_str = r.ReadLine()
            Loop
            r.Close()

            ' ReDim with upper bound f gives f + 1 rows, but only rows 0 to f - 1 are filled. For
            ' example, three country lines give rows 0 to 3, with country_count = 3 as the bound
            ' that lookup loops use.
            ReDim country_list(f, 1)
            country_count = f

            r = New StreamReader(path_main & "\data\countries.txt")
            temp_str = r.ReadLine()

            f = 0
            Do While temp_str <> "--end--"
                ' Each line is "code;name". Column 0 keeps the code, which match data uses and
                ' which names the flag file, and column 1 keeps the name shown in labels.
                temp = Split(temp_str, ";")
                country_list(f, 0) = temp(0)
                country_list(f, 1) = temp(1)
                f = f + 1
                temp_str = r.ReadLine()
            Loop
            r.Close()
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Both match panels are hidden and the form cleared before the round names of the newly
        ' chosen file are loaded.
        Panel_playoff.Visible = False
        Panel_group.Visible = False

        ClearCupForm()
        GetRoundNames()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub ComboBox_round_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_round.SelectedIndexChanged

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' ChangeRound rebuilds the match lists for the round now chosen in ComboBox_round.
        ChangeRound()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub ListView_playoff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_playoff.SelectedIndexChanged

        ' While lv_playoff_active is False, selection changes made to the list do not open the
        ' match panel.
        If lv_playoff_active = False Then Exit Sub

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim temp() As String

        ' If several items are selected, the last one wins; if none is selected, sel_knock_match
        ' keeps its previous value.
        For i = 0 To ListView_playoff.Items.Count - 1
            If ListView_playoff.Items(i).Selected Then sel_knock_match = i
        Next

        ' Subitems 1 and 3 hold the home and away teams. Club cups show them as they are, while
        ' international cups translate each code through country_list.
        If cup_type = "clubs" Then
            Label_home_playoff.Text = ListView_playoff.Items(sel_knock_match).SubItems(1).Text
            Label_away_playoff.Text = ListView_playoff.Items(sel_knock_match).SubItems(3).Text
        End If


        If cup_type = "international" Then

            For i = 0 To country_count - 1

                If ListView_playoff.Items(sel_knock_match).SubItems(1).Text = country_list(i, 0) Then
                    Label_home_playoff.Text = country_list(i, 1)
                End If
                If ListView_playoff.Items(sel_knock_match).SubItems(3).Text = country_list(i, 0) Then
                    Label_away_playoff.Text = country_list(i, 1)
                End If

            Next

            ' The flag file name is the lower-cased team code plus ".gif" under images/flags.
            PictureBox_home_flag_playoff.Image = New Bitmap(path_main & "/images/flags/" & ListView_playoff.Items(sel_knock_match).SubItems(1).Text.ToLower & ".gif")
            PictureBox_away_flag_playoff.Image = New Bitmap(path_main & "/images/flags/" & ListView_playoff.Items(sel_knock_match).SubItems(3).Text.ToLower & ".gif")

        End If

        ' "...-..." marks an unplayed match and shows 0-0. Any other score is split on "-", so
        ' "2-1" sets home 2 and away 1.
        If ListView_playoff.Items(sel_knock_match).SubItems(2).Text = "...-..." Then
            NumericUpDown3.Value = 0
            NumericUpDown4.Value = 0
        Else
            temp = Split(ListView_playoff.Items(sel_knock_match).SubItems(2).Text, "-")
            NumericUpDown3.Value = temp(0)
            NumericUpDown4.Value = temp(1)
        End If

        Show_knock_Match()
        MenuItem_details.Enabled = True
        Panel_playoff.Visible = True

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' The four image buttons show a pressed image while the mouse is down: PictureBox1 and
    ''' PictureBox3 swap images 0 and 1, and PictureBox2 and PictureBox4 swap images 2 and 3.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        PictureBox3.Image = ImageList1.Images.Item(1)
    End Sub
    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        PictureBox3.Image = ImageList1.Images.Item(0)
    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        PictureBox4.Image = ImageList1.Images.Item(3)
    End Sub
    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        PictureBox4.Image = ImageList1.Images.Item(2)
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        PictureBox1.Image = ImageList1.Images.Item(1)
    End Sub
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        PictureBox1.Image = ImageList1.Images.Item(0)
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox2.Image = ImageList1.Images.Item(3)
    End Sub
    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        PictureBox2.Image = ImageList1.Images.Item(2)
    End Sub


    ''' <summary>
    ''' PictureBox2 closes the group match panel and PictureBox4 the knock-out panel, without
    ''' saving.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Hide_Match()
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Hide_knock_Match()
    End Sub

    ''' <summary>
    ''' Saves the knock-out score from NumericUpDown3 and NumericUpDown4 by rewriting the match's
    ''' line inside the current round's section of file_to_edit.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim text_to_replace() As String, number_of_lines As Long, temp_round As String
        Dim fs As FileStream, s_r As StreamReader, temp_round_next As String, temp_str() As String
        Dim sw As StreamWriter

        ' rounds_array rows are indexed from 1, so the combo index is shifted by one. With
        ' SelectedIndex 0, row 1 builds this round's header and row 2 builds the next round's
        ' header, which ends the section.
        temp_round = rounds_array(ComboBox_round.SelectedIndex + 1, 0) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 1) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 2) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 3)
        If ComboBox_round.SelectedIndex + 1 <> ComboBox_round.Items.Count Then
            temp_round_next = "[" & rounds_array(ComboBox_round.SelectedIndex + 2, 0) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 1) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 2) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 3) & "]"
        Else
            temp_round_next = Nothing
        End If

        ' Lines are stored from index 1, and index 0 is never written to the file. Each line is
        ' stored and then the counter is advanced, so if three lines come before the header they
        ' take indexes 1 to 3 and number_of_lines is 4 when the loop ends.
        s_r = New StreamReader(path_to_data & "\" & file_to_edit)
        number_of_lines = 1
        strLine = s_r.ReadLine()
        Do While strLine <> "[" & temp_round & "]"
            ReDim Preserve text_to_replace(number_of_lines)
            text_to_replace(number_of_lines) = strLine
            number_of_lines = number_of_lines + 1
            strLine = s_r.ReadLine()
        Loop

        ' The header line takes the slot the first loop left at number_of_lines; after this every
        ' store advances the counter first.
        ReDim Preserve text_to_replace(number_of_lines)
        text_to_replace(number_of_lines) = strLine
        strLine = s_r.ReadLine()

        ' Copies this round's lines and replaces only the line whose first field equals the match
        ' id in column 4. In the last round temp_round_next is Nothing, and String.Equals tells a
        ' blank line from Nothing, so the loop ends at end of file, not at the first blank line.
        Do Until String.Equals(strLine, temp_round_next)
            ' Column 4 of the list item holds the id that the file line carries in its first
            ' field.
            temp_str = Split(strLine, ";")
            If temp_str(0) <> ListView_playoff.Items(sel_knock_match).SubItems(4).Text Then

                number_of_lines = number_of_lines + 1
                ReDim Preserve text_to_replace(number_of_lines)
                text_to_replace(number_of_lines) = strLine
            Else
                number_of_lines = number_of_lines + 1
                ReDim Preserve text_to_replace(number_of_lines)
                ' The rebuilt line is id; subitem 0; home; away; home goals; away goals, so the
                ' other fields come from the list item rather than from the old line.
                text_to_replace(number_of_lines) = ListView_playoff.Items(sel_knock_match).SubItems(4).Text & ";" & ListView_playoff.Items(sel_knock_match).SubItems(0).Text & ";" & ListView_playoff.Items(sel_knock_match).SubItems(1).Text & ";" & ListView_playoff.Items(sel_knock_match).SubItems(3).Text & ";" & NumericUpDown3.Text & ";" & NumericUpDown4.Text
            End If

            strLine = s_r.ReadLine()
        Loop

        ' When a next round exists, its header and every line after it are copied unchanged.
        If temp_round_next <> Nothing Then
            number_of_lines = number_of_lines + 1
            ReDim Preserve text_to_replace(number_of_lines)
            text_to_replace(number_of_lines) = strLine
            strLine = s_r.ReadLine()
            Do Until strLine Is Nothing
                number_of_lines = number_of_lines + 1
                ReDim Preserve text_to_replace(number_of_lines)
                text_to_replace(number_of_lines) = strLine
                strLine = s_r.ReadLine()
            Loop
        End If

        s_r.Close()
        'replacing the text inside file
        fs = New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
        sw = New StreamWriter(fs, System.Text.Encoding.Unicode)

        ' The last line is written with Write instead of WriteLine, so the file gets no trailing
        ' line break.
        For i = 1 To UBound(text_to_replace)
            If i <> UBound(text_to_replace) Then
                sw.WriteLine(text_to_replace(i))
            Else
                sw.Write(text_to_replace(i))
            End If

        Next
        sw.Close()
        ' ChangeRound reloads the round from the file just written, so the list shows the saved
        ' score.
        Hide_knock_Match()
        ChangeRound()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Shows the group match chosen in ComboBox_match, whose index is used as the row index into
    ''' the first table of Groups.
    ''' </summary>
    Private Sub ComboBox_match_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_match.SelectedIndexChanged

        Dim home_temp As String, away_temp As String


        If cup_type = "clubs" Then
            ' Columns 0 and 1 hold the home and away teams, and columns 2 and 3 hold their goals.
            Label_home_group.Text = Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(0)
            Label_away_group.Text = Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(1)
        End If

        If cup_type = "international" Then

            For i = 0 To country_count - 1

                If Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(0) = country_list(i, 0) Then
                    Label_home_group.Text = country_list(i, 1)
                End If
                If Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(1) = country_list(i, 0) Then
                    Label_away_group.Text = country_list(i, 1)
                End If

            Next

            home_temp = Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(0)
            away_temp = Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(1)

            PictureBox_home_flag_group.Image = New Bitmap(path_main & "/images/flags/" & home_temp.ToLower & ".gif")
            PictureBox_away_flag_group.Image = New Bitmap(path_main & "/images/flags/" & away_temp.ToLower & ".gif")

        End If

        ' If either goal column holds "...", the match counts as unplayed and both boxes show 0.
        If Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(2) <> "..." And Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(3) <> "..." Then
            NumericUpDown1.Value = Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(2)
            NumericUpDown2.Value = Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(3)
        Else
            NumericUpDown1.Value = 0
            NumericUpDown2.Value = 0
        End If

        Show_Match()

    End Sub

    ''' <summary>
    ''' Saves the group score from NumericUpDown1 and NumericUpDown2 into both the Groups table and
    ''' the match's line in file_to_edit.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim text_to_replace() As String, number_of_lines As Long, temp_round As String, temp_str() As String
        Dim fs As FileStream, s_r As StreamReader, temp_round_next As String
        Dim sw As StreamWriter

        temp_round = rounds_array(ComboBox_round.SelectedIndex + 1, 0) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 1) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 2) & ";" & rounds_array(ComboBox_round.SelectedIndex + 1, 3)
        If ComboBox_round.SelectedIndex + 1 <> ComboBox_round.Items.Count Then
            temp_round_next = "[" & rounds_array(ComboBox_round.SelectedIndex + 2, 0) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 1) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 2) & ";" & rounds_array(ComboBox_round.SelectedIndex + 2, 3) & "]"
        Else
            temp_round_next = Nothing
        End If

        s_r = New StreamReader(path_to_data & "\" & file_to_edit)
        number_of_lines = 1
        strLine = s_r.ReadLine()
        ' Same copy as in the knock-out save: lines before the round header go to indexes 1 and
        ' up, and the header lands at number_of_lines.
        Do While strLine <> "[" & temp_round & "]"
            ReDim Preserve text_to_replace(number_of_lines)
            text_to_replace(number_of_lines) = strLine
            number_of_lines = number_of_lines + 1
            strLine = s_r.ReadLine()
        Loop

        ReDim Preserve text_to_replace(number_of_lines)
        text_to_replace(number_of_lines) = strLine

        ' The match line is found by position, not by id: the file line at offset SelectedIndex +
        ' 1 after the header is taken as the chosen match. With SelectedIndex 2, two lines are
        ' copied unchanged and the third is replaced.
        For i = 0 To ComboBox_match.SelectedIndex - 1
            strLine = s_r.ReadLine()
            number_of_lines = number_of_lines + 1
            ReDim Preserve text_to_replace(number_of_lines)
            text_to_replace(number_of_lines) = strLine
        Next

        ' A slot is reserved for the rebuilt line before the old one is read.
        number_of_lines = number_of_lines + 1
        ReDim Preserve text_to_replace(number_of_lines)

        strLine = s_r.ReadLine()
        temp_str = Split(strLine, ";")

        ' The table row is updated first so the rebuilt line takes its goals from it. The first
        ' four fields of the old file line are kept as they are.
        Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(2) = NumericUpDown1.Text
        Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(3) = NumericUpDown2.Text
        text_to_replace(number_of_lines) = temp_str(0) & ";" & temp_str(1) & ";" & temp_str(2) & ";" & temp_str(3) & ";" & Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(2) & ";" & Groups.Tables(0).Rows.Item(ComboBox_match.SelectedIndex).Item(3)

        strLine = s_r.ReadLine()
        ' Uses the same end test as the knock-out save, so it stops at end of file; blank lines are
        ' copied.
        Do Until strLine Is Nothing
            number_of_lines = number_of_lines + 1
            ReDim Preserve text_to_replace(number_of_lines)
            text_to_replace(number_of_lines) = strLine
            strLine = s_r.ReadLine()
        Loop

        s_r.Close()

        'replacing the text inside file
        fs = New FileStream(path_to_data & "\" & file_to_edit, FileMode.Create, FileAccess.Write)
        ' As in the knock-out save, the file is emptied and written back in UTF-16, with no
        ' trailing line break.
        sw = New StreamWriter(fs, System.Text.Encoding.Unicode)

        For i = 1 To UBound(text_to_replace)
            If i <> UBound(text_to_replace) Then
                sw.WriteLine(text_to_replace(i))

            Else
                sw.Write(text_to_replace(i))
            End If
        Next
        sw.Close()


        ' The panel closes and ChangeRound reloads the round from the rewritten file.
        Hide_Match()
        ChangeRound()

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


End Class
