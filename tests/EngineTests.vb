' Rules of the survey engine (processit) that the jobs rest on.
Public Class EngineTests
    ''' <summary>
    ''' Each tree is 46 lines after the header, so the last 46 * total_trees lines are the records;
    ''' field k of tree n sits at index 46 * (n - 1) + k, and with two trees the records are the
    ''' final 92 lines.
    ''' </summary>
    Private Shared Function Records() As String()
        Dim lines = IO.File.ReadAllLines(pro_file_name)
        Return lines.Skip(lines.Length - 46 * total_trees).ToArray()
    End Function

    <Fact>
    Public Sub Reads_stay_within_the_records_and_their_column()
        Ui.Run(Sub()
                   Ui.Start()
                   Ui.AddTree(0, "1")
                   Ui.AddTree(1, "7")
                   ' Code 0 loads record 2, the tree added with type 1 and tag 7, into column 0 of
                   ' ar; its first two fields are the letter G and the tag.
                   Assert.Equal(0, processit(0, 2, pro_file_name, False))
                   Assert.Equal("G7", ar(0, 0) & ar(1, 0))
                   ' Records 3 and 0 both lie outside the two trees, so each call returns 1 and
                   ' column 0 keeps record 2.
                   Assert.Equal(1, processit(0, 3, pro_file_name, False))
                   Assert.Equal(1, processit(0, 0, pro_file_name, False))
                   Assert.Equal("G7", ar(0, 0) & ar(1, 0))
                   ' Code 110 loads into column 2 and leaves column 0 as it was; ar(45, 2) is the
                   ' 46th field, which is blank for a tree added with defaults.
                   Assert.Equal(0, processit(110, 1, pro_file_name, False))
                   Assert.Equal("T1", ar(0, 2) & ar(1, 2))
                   Assert.Equal("G7", ar(0, 0) & ar(1, 0))
                   Assert.Equal("", ar(45, 2))
                   ' Code 7 gives 0 for a negative record number and 7 for record 1, and that 7 is
                   ' also left in gp_integer.
                   Assert.Equal(0, processit(7, -1, pro_file_name, False))
                   Assert.Equal(7, processit(7, 1, pro_file_name, False))
                   Assert.Equal(7, gp_integer)
               End Sub)
    End Sub

    <Fact>
    Public Sub Append_and_delete_at_the_ends_keep_the_other_records()
        Ui.Run(Sub()
                   Ui.Start()
                   Ui.AddTree(0, "1")
                   Ui.AddTree(0, "2")
                   Dim before = Records()
                   processit(0, 1, pro_file_name, False)
                   ar(1, 0) = "3"
                   ' With two trees, code 3 refuses record 4 and returns 1, but appends record 3
                   ' from column 0, whose tag was just changed to 3; the first 92 record lines are
                   ' untouched.
                   Assert.Equal(1, processit(3, 4, pro_file_name, False))
                   Assert.Equal(0, processit(3, 3, pro_file_name, False))
                   Assert.Equal(3, total_trees)
                   Assert.Equal(before, Records().Take(92).ToArray())
                   Assert.Equal("3", Records()(46 * 2 + 1))
                   current_tree = 3
                   ' Deleting the last record while it is current moves current_tree back to the
                   ' new last tree, 2.
                   processit(6, 3, pro_file_name, False)
                   Assert.Equal(2, current_tree)
                   Assert.Equal(before, Records())
                   ' Deleting record 1 drops the first 46 record lines and keeps tree 2's lines
                   ' unchanged.
                   processit(6, 1, pro_file_name, False)
                   Assert.Equal(before.Skip(46).ToArray(), Records())
                   Assert.Equal(46, processit(5, 0, pro_file_name, False))
               End Sub)
    End Sub

    <Fact>
    Public Sub Rewrites_carry_the_header_and_drop_user_values_gone_from_their_menu()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   f.u2c.Items.AddRange({"", "Council", "Private"})
                   Ui.AddTree(0, "1", Sub(e) e.u2c.Text = "Private")
                   Ui.AddTree(0, "2", Sub(e) e.u2c.Text = "Council")
                   Assert.Equal("Private", Records()(37))
                   f.u2c.Items.Remove("Private")
                   f.surv_tb.Text = "Ann"
                   map_link_path = "/tmp/plan.aqf"
                   ' Code 39 rewrites every record and the header: Private is no longer in the u2c
                   ' menu, so tree 1's field 37 becomes empty, while Council stays; the header
                   ' takes map_link_path and the surveyor text.
                   processit(39, 0, pro_file_name, False)
                   Assert.Equal("", Records()(37))
                   Assert.Equal("Council", Records()(46 + 37))
                   Assert.Equal("/tmp/plan.aqf", Ui.Line(4))
                   Assert.Equal("Ann", Ui.Line(9))
                   ' With no trees there is nothing to rewrite.
                   total_trees = 0
                   f.surv_tb.Text = "Bob"
                   Assert.Equal(0, processit(39, 0, pro_file_name, False))
                   Assert.Equal("Ann", Ui.Line(9))
               End Sub)
    End Sub

    <Fact>
    Public Sub A_missing_survey_counts_as_an_error()
        Ui.Run(Sub()
                   Ui.Start()
                   ' On a file that does not exist, code 5 returns -1, code 35 returns 1, and
                   ' countem shows an error and leaves total_trees at 0.
                   Assert.Equal(-1, processit(5, 0, "/tmp/no_such_survey.aqs", False))
                   Assert.Equal(1, processit(35, 0, "/tmp/no_such_survey.aqs", False))
                   countem(46, "/tmp/no_such_survey.aqs")
                   Assert.Equal("File Error|Unable to Count trees", Ui.shown.Last())
                   Assert.Equal(0, total_trees)
               End Sub)
    End Sub
End Class
