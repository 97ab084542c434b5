''' <summary>
''' The saved connection strings, the maintenance and edit windows, and Clear History.
''' </summary>
Public Class ConnectionStringTests

    ''' <summary>
    ''' Turns each saved definition into "catalog/argb colour", sorts the strings and joins them
    ''' with commas, so the asserts do not depend on the order in which the collection returns its
    ''' entries.
    ''' </summary>
    Private Shared Function Saved() As String
        Return String.Join(",", ConnectionStringCollection.GetAllConnectionStrings().Select(Function(d) d.InitialCatalog & "/" & d.Color.ToString).OrderBy(Function(s) s))
    End Function

    <Fact>
    Public Sub NewEditDeleteAndSelectChangeTheSavedList()
        ' Clearing first is what lets the asserts below expect exactly two entries, and then
        ' exactly one.
        ClearRegistry()
        ' The collection is read once before any DataAdd, in the same order that the Clear History
        ' test follows.
        ConnectionStringCollection.GetAllConnectionStrings()
        ConnectionStringCollection.DataAdd(New ConnectionStringCollection.ConnectionStringDefinition(ConnectionString, Color.Red.ToArgb))
        ' The second definition differs from the first only in its catalog, made by renaming it
        ' inside the shared string, and in its colour.
        ConnectionStringCollection.DataAdd(New ConnectionStringCollection.ConnectionStringDefinition(ConnectionString.Replace("SampleShop", "Other"), Color.Blue.ToArgb))
        ' Sorted, "Other" comes before "SampleShop", whatever order the two were added in.
        Assert.Equal("Other/" & Color.Blue.ToArgb & ",SampleShop/" & Color.Red.ToArgb, Saved())

        Using frm As New frmConnectionStringMaintenance
            frm.Show()
            Assert.Equal(2, frm.dgvConnectionStrings.Rows.Count)
            ' The grid's row order is not fixed here, so this finds which of the two rows shows
            ' "Other" in column 1 and uses that row's index.
            Dim other As Integer = If(frm.dgvConnectionStrings.Rows(0).Cells(1).Value = "Other", 0, 1)
            ' Setting CurrentCell selects that row, and the form's ConnectionStringDefinition is
            ' read from the selected row.
            frm.dgvConnectionStrings.CurrentCell = frm.dgvConnectionStrings.Rows(other).Cells(0)
            Dim chosen As ConnectionStringCollection.ConnectionStringDefinition = frm.ConnectionStringDefinition
            Assert.Equal("Other", chosen.InitialCatalog)

            ' DataEdit is given the definition exactly as the window returned it. That definition
            ' is replaced by one with a renamed catalog and a new colour.
            ConnectionStringCollection.DataEdit(chosen, New ConnectionStringCollection.ConnectionStringDefinition(ConnectionString.Replace("SampleShop", "Renamed"), Color.Green.ToArgb))
            ' The remaining original entry is looked up again in the collection; Single throws
            ' unless exactly one entry has that catalog.
            ConnectionStringCollection.DataRemove(ConnectionStringCollection.GetAllConnectionStrings().Single(Function(d) d.InitialCatalog = "SampleShop"))
        End Using
        ' One edit and one removal leave only the renamed entry with its new colour.
        Assert.Equal("Renamed/" & Color.Green.ToArgb, Saved())
    End Sub

    <Fact>
    Public Sub EditWindowBuildsAndReadsTheConnectionStringAndListsTheDatabases()
        ClearRegistry()
        Using frm As New frmConnectionStringEdit
            frm.Show()
            frm.ConnectionString = ConnectionString
            Assert.Equal(New Data.SqlClient.SqlConnectionStringBuilder(ConnectionString).ConnectionString, frm.ConnectionString)
            Assert.Equal(" [ 127.0.0.1 ] . [ SampleShop ] ", frm.DatabaseLocation)

            Control(Of Button)(frm, "btnGetDatabases").PerformClick()
            Assert.Contains("SampleShop", Control(Of ComboBox)(frm, "cmbInitialCatalog").Items.Cast(Of String))
            Assert.Equal("", CallPrivate(frm, "ValidateConnectionString"))

            frm.ConnectionString = "Data Source=127.0.0.1;Initial Catalog=SampleShop;User ID=sa;Password=wrong"
            Assert.StartsWith("Login failed for user 'sa'.", CallPrivate(frm, "ValidateConnectionString"))

            frm.ConnectionString = "Data Source=127.0.0.1;Initial Catalog=SampleShop;Integrated Security=True"
            Assert.True(Control(Of RadioButton)(frm, "rbWinAuth").Checked)
            Assert.Equal("Data Source=127.0.0.1;Initial Catalog=SampleShop;Integrated Security=True", frm.ConnectionString)
        End Using
    End Sub

    <Fact>
    Public Sub ClearHistoryEmptiesTheSavedListsAndKeepsTheTrial()
        ClearRegistry()
        RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.Root, "").SetValue("rej", "trial start")
        ConnectionStringCollection.GetAllConnectionStrings()
        ConnectionStringCollection.DataAdd(New ConnectionStringCollection.ConnectionStringDefinition(ConnectionString, Color.Red.ToArgb))
        RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.RecentList, "cmbSearchText").SetValue("Item0", "customer")

        Using main As New mdiMain
            CallPrivate(main, "ClearHistory")
        End Using

        Assert.Empty(ConnectionStringCollection.GetAllConnectionStrings())
        Assert.Empty(RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.RecentList, "cmbSearchText").GetValueNames())
        Assert.Equal("trial start", RegistryHandler.CreateSubKey(RegistryHandler.KeyNames.Root, "").GetValue("rej"))
    End Sub

End Class
