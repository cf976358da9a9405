' The groups of the open file, the views of the list, sorting, refresh and the last group;
' and the rules they rest on: type labels, the system-object filter, the title's file format, GetQueryArt.
Imports AccDBWindow2010
Imports Access = Microsoft.Office.Interop.Access

Public Class BrowseTests
    <Fact>
    Public Sub ListsEachGroupOfADatabaseWithTypeAndIcon()
        Ui.Run(Sub()
                   ' With ShowClassModules set, clsLogger gets its own label "Class Module" and
                   ' icon #10; with it unset, as below, both modules share "Module / Class Module"
                   ' and #9.
                   SaveSetting(strAppName, "Options", "ShowClassModules", "1")
                   Dim frm = Ui.OpenWindow()
                   ' Rows gives "name | type | #icon", in the order of the file, not sorted. Local
                   ' tables use icon #2, while linked tables name their source and get #3, #4 or
                   ' #0.
                   Assert.Equal({"Customers | Table | #2", "Orders | Table | #2", "Suppliers | Table: Linked Access | #3",
                                 "PriceList | Table: Linked Excel | #4", "Imports | Table: Linked Text | #0"}, Ui.Rows(frm))
                   ' SubItems(1) holds the description and SubItems(3) the date, whose English
                   ' form uses "/" as in 2010/03/01; the German window below shows 2010.03.01.
                   Assert.Equal("Everyone who has ordered", frm.ListView1.Items(0).SubItems(1).Text)
                   Assert.Equal("2010/03/01 9:00:00", frm.ListView1.Items(0).SubItems(3).Text)
                   frm.btnQuerys.PerformClick()
                   ' Each query type has an icon of its own, from #11 for select queries to #17
                   ' for update queries.
                   Assert.Equal({"qryCustomers | Query: Select Query | #11", "qryUpdatePrices | Query: Update Query | #17",
                                 "qryAppendOrders | Query: Append Query | #12", "qrySalesCrosstab | Query: Crosstab Query | #13",
                                 "qryDeleteOldOrders | Query: Delete Query | #14", "qryMakeArchive | Query: Make Table Query | #15",
                                 "qryAllContacts | Query: Union Query | #16"}, Ui.Rows(frm))
                   frm.btnForms.PerformClick()
                   Assert.Equal({"frmCustomers | Form | #5", "frmOrders | Form | #5"}, Ui.Rows(frm))
                   frm.btnReports.PerformClick()
                   Assert.Equal({"rptCustomers | Report | #6", "rptSales | Report | #6"}, Ui.Rows(frm))
                   frm.btnScripts.PerformClick()
                   Assert.Equal({"AutoExec | Macro | #8", "mcrExport | Macro | #8"}, Ui.Rows(frm))
                   Assert.Equal("Runs at start", frm.ListView1.Items(0).SubItems(1).Text)
                   frm.btnModules.PerformClick()
                   Assert.Equal({"basTools | Module | #9", "clsLogger | Class Module | #10"}, Ui.Rows(frm))
                   frm.btnPages.PerformClick()
                   Assert.Equal({"pgCustomers | Data Access Page | #7"}, Ui.Rows(frm))
                   ' The diagram button is hidden for a database file; it only shows for the
                   ' project below.
                   Assert.False(frm.btnDatenbankdiagramme.Visible)
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ListsTheServerObjectsAndDiagramsOfAProject()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow("SampleProject.xml")
                   ' A project's title reads name, "Project - " and name again, and the file
                   ' format in parentheses.
                   Assert.Equal("SampleProject: Project - SampleProject (Access 2002 - 2003 file format)", frm.Text)
                   Assert.Equal({"Customers | Table | #2", "Orders | Table | #2"}, Ui.Rows(frm))
                   frm.btnQuerys.PerformClick()
                   ' Views take the select-query icon #11. Stored procedures and both functions
                   ' are all listed as "Stored Procedure" with #19, though GetQueryArt tells them
                   ' apart.
                   Assert.Equal({"vwActiveCustomers | View | #11", "spCleanUp | Stored Procedure | #19",
                                 "fnOrderTotal | Stored Procedure | #19", "fnOrdersByCustomer | Stored Procedure | #19"}, Ui.Rows(frm))
                   frm.btnDatenbankdiagramme.PerformClick()
                   Assert.Equal({"Overview | Diagram | #18"}, Ui.Rows(frm))
                   frm.btnModules.PerformClick()
                   Assert.Equal({"basTools | Module / Class Module | #9", "clsLogger | Module / Class Module | #9"}, Ui.Rows(frm))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub GermanLabelsAndTheCreateRows()
        Ui.Run(Sub()
                   SaveSetting(strAppName, "Options", "Language", "1")
                   ' ShowAccessItems puts "create" rows first, each with a leading space in its
                   ' name, an empty type and icon #1.
                   SaveSetting(strAppName, "Options", "ShowAccessItems", "1")
                   Dim frm = Ui.OpenWindow()
                   Assert.Equal("Sample : Datenbank (Access 2007)", frm.Text)
                   Assert.Equal({" Erstellt eine Tabelle in der Entwurfsansicht |  | #1", " Erstellt eine Tabelle in der Datenblattansicht |  | #1",
                                 "Customers | Tabelle | #2"}, Ui.Rows(frm).Take(3))
                   Assert.Contains("Suppliers | Tabelle: Access (verknüpft) | #3", Ui.Rows(frm))
                   ' Items(2) is Customers, because the two create rows come before it.
                   Assert.Equal("2010.03.01 9:00:00", frm.ListView1.Items(2).SubItems(3).Text)
                   frm.btnQuerys.PerformClick()
                   Assert.Contains("qryAllContacts | Abfrage: Union-Abfrage | #16", Ui.Rows(frm))
                   frm.btnModules.PerformClick()
                   Assert.Equal({"basTools | Modul / Klassenmodul | #9", "clsLogger | Modul / Klassenmodul | #9"}, Ui.Rows(frm))
                   frm.Close()
                   frm = Ui.OpenWindow("SampleProject.xml")
                   Assert.Equal("SampleProject: Projekt - SampleProject (Access 2002 - 2003-Dateiformat)", frm.Text)
                   ' Tables is clicked because the new window reopens on the last group, here
                   ' Modules from the window just closed.
                   frm.btnTables.PerformClick()
                   Assert.Equal(" Erstellt eine Tabelle in der Entwurfsansicht |  | #1", Ui.Rows(frm).First())
                   frm.btnQuerys.PerformClick()
                   ' The first three rows of the project's query group are skipped, so the view
                   ' and the first stored procedure are compared.
                   Assert.Equal({"vwActiveCustomers | Ansicht | #11", "spCleanUp | Gespeicherte Prozedur | #19"}, Ui.Rows(frm).Skip(3).Take(2))
                   frm.btnDatenbankdiagramme.PerformClick()
                   ' The diagram group has one create row, then the diagram.
                   Assert.Equal({" Erstellt ein Diagramm unter Verwendung des Designers |  | #1", "Overview | Diagramm | #18"}, Ui.Rows(frm))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SystemTablesOnlyWhenSystemObjectsAreShown()
        Ui.Run(Sub()
                   ' The copy sets the file's own option element to True, and system tables then
                   ' appear after the local tables and before the linked ones.
                   Dim shown = Ui.Copy("Sample.xml", Sub(db) db.Elements("option").Single().SetAttributeValue("value", "True"))
                   Dim frm = Ui.OpenWindow(shown)
                   Assert.Equal({"Customers", "Orders", "MSysObjects", "USysSettings", "Suppliers", "PriceList", "Imports"}, Ui.Names(frm))
                   frm.Close()

                   ' That option does not reach the project: its system tables stay hidden until
                   ' the ShowSystemTables setting is "1".
                   frm = Ui.OpenWindow("SampleProject.xml")
                   Assert.Equal({"Customers", "Orders"}, Ui.Names(frm))
                   frm.Close()
                   SaveSetting(strAppName, "Options", "ShowSystemTables", "1")
                   frm = Ui.OpenWindow("SampleProject.xml")
                   Assert.Equal({"Customers", "Orders", "sysobjects", "dtproperties"}, Ui.Names(frm))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheTitleNamesTheFileFormatFromTheDatabaseProperties()
        Ui.Run(Sub()
                   ' Each case gives AccessVersion, Version and an optional extra property name,
                   ' with the title suffix expected. For example, "08.50" gives Access 2000 unless
                   ' a "Row Limit" property is present, which makes it 2002 - 2003. "02.00" leaves
                   ' the whole title empty.
                   Dim cases = {({"08.50", "", "Row Limit"}, " : Database (Access 2002 - 2003 file format)"),
                                ({"08.50", "", ""}, " : Database (Access 2000 file format)"),
                                ({"09.50", "4.0", ""}, " : Database (Access 2002 - 2003 file format)"),
                                ({"07.53", "", ""}, " : Database (Access 97 file format)"),
                                ({"02.00", "", ""}, "")}
                   For Each c In cases
                       Dim values = c.Item1
                       Dim file = Ui.Copy("Sample.xml", Sub(db)
                                                           ' All properties of the sample are removed first, so
                                                           ' only the case's own values decide the format.
                                                           db.Elements("property").Remove()
                                                           db.Add(New XElement("property", New XAttribute("name", "AccessVersion"), New XAttribute("value", values(0))),
                                                                  New XElement("property", New XAttribute("name", "Version"), New XAttribute("value", values(1))))
                                                           ' The extra property is added only when the case
                                                           ' names one, with the value "1".
                                                           If values(2) <> "" Then db.Add(New XElement("property", New XAttribute("name", values(2)), New XAttribute("value", "1")))
                                                       End Sub)
                       Dim frm = Ui.OpenWindow(file)
                       ' The title is the copy's file name without extension plus the suffix. A
                       ' format that is not matched gives an empty title, not just a missing
                       ' suffix.
                       Assert.Equal(If(c.Item2 = "", "", IO.Path.GetFileNameWithoutExtension(file) & c.Item2), frm.Text)
                       frm.Close()
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub GetQueryArtClassifiesServerObjects()
        Ui.Run(Sub()
                   ' Only the host is switched to the project; no window is opened, since
                   ' GetQueryArt and CheckADP read the open project directly.
                   Ui.Host("SampleProject.xml")
                   ' A name that the server does not have gives 0 and False, with no message.
                   Dim arts As Integer() = Nothing
                   Dim system As Boolean() = Nothing
                   ' Shown returns Nothing when no modal box appeared while the steps ran.
                   Assert.Null(Ui.Shown(Sub()
                                            arts = {"Customers", "sysobjects", "vwActiveCustomers", "spCleanUp", "fnOrderTotal", "fnOrdersByCustomer", "Nothing"}.Select(Function(n) GetQueryArt(n)).ToArray()
                                            system = {IsADPSystemTable("sysobjects"), IsADPSystemTable("dtproperties")}
                                        End Sub))
                   ' Each art is one number: table 6, system table 1, view 2, stored procedure 3,
                   ' fnOrderTotal 4, fnOrdersByCustomer 5, unknown name 0.
                   Assert.Equal({6, 1, 2, 3, 4, 5, 0}, arts)
                   Assert.Equal({True, False}, system)
                   Assert.True(CheckADP())
                   ' Ui.Host with no argument switches back to Sample.xml, a database, so CheckADP
                   ' turns False.
                   Ui.Host()
                   Assert.False(CheckADP())
               End Sub)
    End Sub

    <Fact>
    Public Sub ListAndDetailsViewAreRememberedAndTheLayoutFollowsASize()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   ' With the settings cleared, the first window opens in Details view.
                   Assert.Equal(View.Details, frm.ListView1.View)
                   ' Button1 switches to List and saves LastView "0"; Button2 saves "1", and a new
                   ' window opens in the saved view.
                   frm.Button1.PerformClick()
                   Assert.Equal(View.List, frm.ListView1.View)
                   Assert.Equal("0", GetSetting(strAppName, "Options", "LastView"))
                   frm.Close()
                   frm = Ui.OpenWindow()
                   Assert.Equal(View.List, frm.ListView1.View)
                   frm.Button2.PerformClick()
                   Assert.Equal(View.Details, frm.ListView1.View)
                   Assert.Equal("1", GetSetting(strAppName, "Options", "LastView"))
                   ' At 700 by 500 the split container is 452 high, 48 less than the window, and
                   ' the Options button sits at 657, 43 from the right edge.
                   frm.Size = New Drawing.Size(700, 500)
                   Assert.Equal(452, frm.SplitContainer1.Height)
                   Assert.Equal(657, frm.btnOptionen.Left)
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AColumnClickSortsAndASecondReverses()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   ' ListView has no public way to raise ColumnClick, so the protected
                   ' OnColumnClick is called by reflection, as a header click would call it.
                   Dim click = Sub(column As Integer) GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.ListView1, {New ColumnClickEventArgs(column)})
                   ' The first click on column 0 sorts the names ascending; a second click on the
                   ' same column reverses them.
                   click(0)
                   Assert.Equal({"Customers", "Imports", "Orders", "PriceList", "Suppliers"}, Ui.Names(frm))
                   click(0)
                   Assert.Equal({"Suppliers", "PriceList", "Orders", "Imports", "Customers"}, Ui.Names(frm))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub RefreshRelistsAndTheWindowReopensOnTheLastGroup()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   frm.btnForms.PerformClick()
                   ' The form is deleted through Access itself. The list keeps it until Refresh
                   ' reads the objects again.
                   Ui.Host().App.DoCmd.DeleteObject(Access.AcObjectType.acForm, "frmOrders")
                   Assert.Equal({"frmCustomers", "frmOrders"}, Ui.Names(frm))
                   frm.btnRefresh.PerformClick()
                   Assert.Equal({"frmCustomers"}, Ui.Names(frm))
                   frm.Close()
                   ' Ui.OpenWindow reopens the file from disk through Host, so the deleted form is
                   ' back in the new list.
                   frm = Ui.OpenWindow()
                   ' The new window opens on group 3, Forms, the last one chosen, and marks its
                   ' button Gold.
                   Assert.Equal(3, intObjSelect)
                   Assert.Equal(Drawing.Color.Gold, frm.btnForms.BackColor)
                   Assert.Equal({"frmCustomers", "frmOrders"}, Ui.Names(frm))
                   frm.Close()
               End Sub)
    End Sub
End Class
