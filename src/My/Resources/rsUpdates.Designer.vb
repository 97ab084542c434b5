Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class rsUpdates

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FieldFinder.rsUpdates", GetType(rsUpdates).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and BugFixes:
        '''
        '''- AutoComplete has been added to the Search textbox with recent list.
        '''- The file extension has been added to the saved Object tree.
        '''- Indicators to the fetched Batches has been added to show what is going on.
        '''- Multi Server Search has been addedm , if you opened multiple servers connection , you will get very nice interface to search for field
        '''- Left and Right alignment for the TextEditor has been added.
        '''- Show Colored Columns in the Treeview has been added along with their Datatype and character lenght.
        '''- You can show the Properties of the Database in a new Window now.
        '''- You can run Automation Scripts in th [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0001() As String
            Get
                Return ResourceManager.GetString("Update0001", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 02/15/2009.
        '''</summary>
        Friend Shared ReadOnly Property Update0001_Date() As String
            Get
                Return ResourceManager.GetString("Update0001_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5 Beta 36.
        '''</summary>
        Friend Shared ReadOnly Property Update0001_Version() As String
            Get
                Return ResourceManager.GetString("Update0001_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and BugFixes:
        '''
        '''- Menu bold added to the Exclution menu.
        '''- Now the exclution is working for all kinds except for the tables.
        '''- The Message when fetching objects in the Object Selection screen has become more meaningfull.
        '''- Mouse Scroll is working for the Result TextEditor now.
        '''- Auto Resize for the Columns data table has been disabled to avoid delay if you got long Comments.
        '''- The Result height have been increased.
        '''- Some design changed to fit the new Result.
        '''- Column Header texts are bold to be seperate from items.
        '''- The first column with yellow color comes [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0002() As String
            Get
                Return ResourceManager.GetString("Update0002", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 02/25/2009.
        '''</summary>
        Friend Shared ReadOnly Property Update0002_Date() As String
            Get
                Return ResourceManager.GetString("Update0002_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5 Beta 38.
        '''</summary>
        Friend Shared ReadOnly Property Update0002_Version() As String
            Get
                Return ResourceManager.GetString("Update0002_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and Bug fixes:
        '''
        '''- Show Procedure Definition 
        '''- Show all Data and Columns in Table like Sql Enterprise Manager
        '''- Added new options on the Tool Bar
        '''- Fixed bug when selecting or Deselecting nodes on the treeview.
        '''
        '''New Considerations:
        '''- PreReleases and Minor updates will be Checked once a day on Startup if you make it enabled.
        '''- Major and Versions updates will be checked once a week or once a 2 weeks on Startup if you make it enabled.
        '''.
        '''</summary>
        Friend Shared ReadOnly Property Update0003() As String
            Get
                Return ResourceManager.GetString("Update0003", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 07/14/2009.
        '''</summary>
        Friend Shared ReadOnly Property Update0003_Date() As String
            Get
                Return ResourceManager.GetString("Update0003_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5 Beta 45.
        '''</summary>
        Friend Shared ReadOnly Property Update0003_Version() As String
            Get
                Return ResourceManager.GetString("Update0003_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and BugFixes:
        '''
        '''FieldFinder:
        '''=============
        '''- New Updates has been added.
        '''- New Filters has been added to the New Table Structure and the New Index.
        '''- Data File and Log file has been added to the New Database.
        '''- Database properties has been added.
        '''- Now Tabs and Spaces are not trimmed in the Result pan.
        '''- Data Appending process has been rewritten.
        '''- EnterpriseManagerControl has been completely rewritten.
        '''- Now right data will appended to the right Columns, Indexes and so forth.
        '''- Menu filters has been w [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0004() As String
            Get
                Return ResourceManager.GetString("Update0004", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 11/28/2009.
        '''</summary>
        Friend Shared ReadOnly Property Update0004_Date() As String
            Get
                Return ResourceManager.GetString("Update0004_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5 Beta 62.
        '''</summary>
        Friend Shared ReadOnly Property Update0004_Version() As String
            Get
                Return ResourceManager.GetString("Update0004_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and BugFixes:
        '''
        '''FieldFinder:
        '''=============
        '''- Search Engine has been rewritten.
        '''- Several text changes.
        '''
        '''Server Explorer:
        '''================
        '''- Table selection bug fixed.
        '''- Option values in script fixed.
        '''- Script Format has been changed.
        '''
        '''Entreprise Manager:
        '''==================
        '''- Collumn add has been fixed.
        '''- Add bugs fixed.
        '''- Delete Bugs fixed.
        '''- Append action is enabled now.
        '''- Collumn script bug has been fixed.
        '''- with collumn nullable option has been fixed [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0005() As String
            Get
                Return ResourceManager.GetString("Update0005", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 02/13/2010.
        '''</summary>
        Friend Shared ReadOnly Property Update0005_Date() As String
            Get
                Return ResourceManager.GetString("Update0005_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5 Beta 67.
        '''</summary>
        Friend Shared ReadOnly Property Update0005_Version() As String
            Get
                Return ResourceManager.GetString("Update0005_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and BugFixes:
        '''
        '''FieldFinder:
        '''=============
        '''- Search for the Currently Selected Database.
        '''- Fixed Bug when changing Color of the Item.
        '''- Complete Search will no longer load the Logs.
        '''
        '''Server Explorer:
        '''================
        '''- Events has been added.
        '''- Blobs and Long Data  select has been added.
        '''
        '''Entreprise Manager:
        '''==================
        '''- Drop Column addition bug fixed.
        '''- Function Actions has been added.
        '''- Event Actions has been added.
        '''- When Altering a table , Comments will be appended to the end of the field if they are no [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0006() As String
            Get
                Return ResourceManager.GetString("Update0006", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 07/15/2010.
        '''</summary>
        Friend Shared ReadOnly Property Update0006_Date() As String
            Get
                Return ResourceManager.GetString("Update0006_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5 Beta 92.
        '''</summary>
        Friend Shared ReadOnly Property Update0006_Version() As String
            Get
                Return ResourceManager.GetString("Update0006_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and BugFixes:
        '''
        '''FieldFinder:
        '''=============
        '''- CLR Support has been added .
        '''- New Filters has been added to the Table.
        '''
        '''Server Explorer:
        '''================
        '''- Events Script has been added.
        '''- CLR Assemblies Script has been added.
        '''- FunctionsProcedures Script has been improved.
        '''- Database Users/Logins/Roles Scripts has been improved.
        '''
        '''Entreprise Manager:
        '''==================
        '''- Other Actions has been rebuild.
        '''- Stored Procedures /Functions/CLR/ Trigger/Events Actions has been added.
        '''- Reprort Views Actions has been added.
        '''- User Actio [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0007() As String
            Get
                Return ResourceManager.GetString("Update0007", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 10/10/2010.
        '''</summary>
        Friend Shared ReadOnly Property Update0007_Date() As String
            Get
                Return ResourceManager.GetString("Update0007_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5 RC1.
        '''</summary>
        Friend Shared ReadOnly Property Update0007_Version() As String
            Get
                Return ResourceManager.GetString("Update0007_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and BugFixes:
        '''
        '''FieldFinder:
        '''=============
        '''- Changing text of items does not get remembered anymore.
        '''- INI file search has been imporoved and enhanced.
        '''- Search for text inside Files has been added.
        '''- Default value in parameters has been added.
        '''- Excluding functions/procedures will no longer exclude their parameter. So you can still find it.
        '''- Excluding parameters will no longer exclude their parent functions/procedure. So you can still find it.
        '''- Excluding definition now will exclude Functionprocedure, event, trigger definitions.
        '''
        '''Server Explorer:
        '''================
        '''- Script for the Function &apos;Get C [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0008() As String
            Get
                Return ResourceManager.GetString("Update0008", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 11/04/2010.
        '''</summary>
        Friend Shared ReadOnly Property Update0008_Date() As String
            Get
                Return ResourceManager.GetString("Update0008_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.
        '''</summary>
        Friend Shared ReadOnly Property Update0008_Version() As String
            Get
                Return ResourceManager.GetString("Update0008_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changes and BugFixes:
        '''
        '''FieldFinder:
        '''=============
        '''- Apply searchin specific field in column.
        '''- Deleted files will be sent to Recycle bin instead of being permenantly deleted.
        '''- Double clicking the node will rename it instead of getting inside the text.
        '''- Defaul skipped files text box has being added on the options.
        '''- Critial bug: searching forever, specially when the skipped file text box is empty has been fixed.
        '''
        '''Server Explorer:
        '''================
        '''- Schema option added to the Functions.
        '''- Schema option added to the Procedures.
        '''</summary>
        Friend Shared ReadOnly Property Update0009() As String
            Get
                Return ResourceManager.GetString("Update0009", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 02/29/2012.
        '''</summary>
        Friend Shared ReadOnly Property Update0009_Date() As String
            Get
                Return ResourceManager.GetString("Update0009_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.4.
        '''</summary>
        Friend Shared ReadOnly Property Update0009_Version() As String
            Get
                Return ResourceManager.GetString("Update0009_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to FieldFinder:
        '''============
        '''- Selection deletion has been optimized.
        '''- PreView button has been added to the delete from files form.
        '''- Search in Records has been rebuilt from scratch.
        '''- Search in Records now considers Record append datatype has changed.
        '''- Compare value type has been added to the Record Search. 
        '''- Mid deletion has been added.
        '''- Critical bug in Search in Source Code has been fixed.
        '''- Update information received when you startup FieldFinder.
        '''- Update information now is available in the updates article in [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0010() As String
            Get
                Return ResourceManager.GetString("Update0010", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 06/02/2012.
        '''</summary>
        Friend Shared ReadOnly Property Update0010_Date() As String
            Get
                Return ResourceManager.GetString("Update0010_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.17.
        '''</summary>
        Friend Shared ReadOnly Property Update0010_Version() As String
            Get
                Return ResourceManager.GetString("Update0010_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to FieldFinder:
        '''============
        '''- Embedded Database  software update has been added.
        '''- Improved speed enhancement for the exclude converting action.
        '''- mongoDB engine has been added to the data base engines.
        '''- User can now submit enhancement and bug fix request via grid view.
        '''- User can upload and find all his request inside a grid interface.
        '''
        '''Server Explorer:
        '''================
        '''- MongoDB data base can be connected to and navigated inside the program.
        '''- Deleting data in Data base and its elements can be [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0011() As String
            Get
                Return ResourceManager.GetString("Update0011", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 08/12/2012.
        '''</summary>
        Friend Shared ReadOnly Property Update0011_Date() As String
            Get
                Return ResourceManager.GetString("Update0011_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.24.
        '''</summary>
        Friend Shared ReadOnly Property Update0011_Version() As String
            Get
                Return ResourceManager.GetString("Update0011_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to FieldFinder:
        '''============
        '''- Changes Log has been added to the search request screen.
        '''- Excluded items has been added to the search request screen.
        '''
        '''Server Explorer:
        '''================
        '''- Data Deletion from &apos;MongoDB&apos; bug fix and logic improved.
        '''- Data Deletion from &apos;Firebird&apos; bug fix and logic improved.
        '''- Data Deletion from &apos;MySQL&apos; bug fix and logic improved.
        '''- Data Deletion from &apos;Oracle&apos; bug fix and logic improved.
        '''- Data Deletion from &apos;MS Access&apos; bug fix and logic improved.
        '''- Data Deletion from Selected row, from Diff [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0012() As String
            Get
                Return ResourceManager.GetString("Update0012", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 09/07/2012.
        '''</summary>
        Friend Shared ReadOnly Property Update0012_Date() As String
            Get
                Return ResourceManager.GetString("Update0012_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.34.
        '''</summary>
        Friend Shared ReadOnly Property Update0012_Version() As String
            Get
                Return ResourceManager.GetString("Update0012_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to FieldFinder:
        '''============
        '''- Recent Lists bug fix in saving and reloading Items.
        '''- Delete Request , Pattern has been added so user can exclude a pattern in the search.
        '''
        '''Server Explorer:
        '''================
        '''- Rebuild Fragmented Index and other index and maintenance tasks via Command line enabled.
        '''
        '''Enterprise Manager:
        '''===================
        '''- Index Shrink command has been added.
        '''- Index Rebuild command has been added.
        '''- Index Rebuild now has been separated into 4 command.
        '''- Statistics Command has been added fo [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0013() As String
            Get
                Return ResourceManager.GetString("Update0013", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 5/13/2013.
        '''</summary>
        Friend Shared ReadOnly Property Update0013_Date() As String
            Get
                Return ResourceManager.GetString("Update0013_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.40.
        '''</summary>
        Friend Shared ReadOnly Property Update0013_Version() As String
            Get
                Return ResourceManager.GetString("Update0013_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to FieldFinder:
        '''============
        '''- Search in Files, check for possible multiple instance running has been added.
        '''- Active user has been added.
        '''
        '''Server Explorer:
        '''================
        '''- DB2 Server support has been added.
        '''
        '''Enterprise Manager:
        '''===================
        '''- Schema`s name has been added to the script fields.
        '''</summary>
        Friend Shared ReadOnly Property Update0014() As String
            Get
                Return ResourceManager.GetString("Update0014", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 6/6/2013.
        '''</summary>
        Friend Shared ReadOnly Property Update0014_Date() As String
            Get
                Return ResourceManager.GetString("Update0014_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.42.
        '''</summary>
        Friend Shared ReadOnly Property Update0014_Version() As String
            Get
                Return ResourceManager.GetString("Update0014_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to FieldFinder:
        '''============
        '''- Update Information bugfix.
        '''- Search in selected Databases has been added.
        '''- Questions has been added.
        '''
        '''Server Explorer:
        '''================
        '''- Delete Script bug has been fixed version 1.0.197.1
        '''- Show Database properties version 1.0.297.1
        '''- DB2 Connection file save added version 1.0.397.1
        '''- Postgresql system functions have been added to have aggregate functions.
        '''- Cli [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0015() As String
            Get
                Return ResourceManager.GetString("Update0015", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 11/22/2014.
        '''</summary>
        Friend Shared ReadOnly Property Update0015_Date() As String
            Get
                Return ResourceManager.GetString("Update0015_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.59.
        '''</summary>
        Friend Shared ReadOnly Property Update0015_Version() As String
            Get
                Return ResourceManager.GetString("Update0015_Version", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to FieldFinder:
        '''============
        '''- Centered text in the popup hint
        '''- All the data in the same node was saved even not expanded or loaded nodes. Fixed
        '''
        '''Server Explorer:
        '''================
        '''- Show procedure script with large size bug fixed -&gt; version 1.0.497.1
        '''- MongoDB version 3.2 Script Generation
        '''- MySql Support Multiple Triggers for the same Time
        '''- MySql Support Multiple Events for the same Time
        '''- Show Data and script Color used in TextEditor bug fixed
        '''- Generate script for Database values will f [rest of string was truncated]&quot;;.
        '''</summary>
        Friend Shared ReadOnly Property Update0016() As String
            Get
                Return ResourceManager.GetString("Update0016", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 10/01/2016.
        '''</summary>
        Friend Shared ReadOnly Property Update0016_Date() As String
            Get
                Return ResourceManager.GetString("Update0016_Date", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to 1.0.5.69.
        '''</summary>
        Friend Shared ReadOnly Property Update0016_Version() As String
            Get
                Return ResourceManager.GetString("Update0016_Version", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
