' Stand-in for the Stimulsoft report engine (Stimulsoft.Report: StiReport, StiReportLanguageType).
' No report layout (.mrt) ships and no renderer is available, so StiReport only keeps what a screen
' hands to it: the layout name from Load, the report variables set through Item(name) and the data
' sets given to RegData. Show and Design open one plain window that lists the layout name, the
' variables and every registered table in a grid. Nothing reaches a printer or a file.
' StiReport.LastShown is the report that a window was last opened for, so a test can read what a
' screen gave its report without looking into the window.

Namespace Stimulsoft.Report

    Public Enum StiReportLanguageType
        CSharp = 0
        VB = 1
    End Enum

    Public Class StiReport

        ''' <summary>The report that Show or Design last opened a window for.</summary>
        Public Shared Property LastShown As StiReport

        Public Property ScriptLanguage As StiReportLanguageType = StiReportLanguageType.CSharp

        ''' <summary>The layout file named by Load (the file itself is not read).</summary>
        Public ReadOnly Property ReportFile As String = ""

        ''' <summary>The report variables, in the order they were first set.</summary>
        Public ReadOnly Property Variables As New Dictionary(Of String, Object)

        ''' <summary>The data sets given to RegData.</summary>
        Public ReadOnly Property Data As New List(Of DataSet)

        ''' <summary>"Show" or "Design": the window last opened for this report.</summary>
        Public ReadOnly Property ShownAs As String = ""

        ''' <summary>The window last opened for this report.</summary>
        Public ReadOnly Property Window As Form

        Public Sub Load(ByVal path As String)
            _ReportFile = path
        End Sub

        Public Sub Compile()
        End Sub

        Default Public Property Item(ByVal name As String) As Object
            Get
                Dim value As Object = Nothing
                Variables.TryGetValue(name, value)
                Return value
            End Get
            Set(ByVal value As Object)
                Variables(name) = value
            End Set
        End Property

        Public Sub RegData(ByVal dataSet As DataSet)
            Data.Add(dataSet)
        End Sub

        Public Sub Show()
            OpenWindow("Show", "Report")
        End Sub

        Public Sub Design()
            OpenWindow("Design", "Report designer")
        End Sub

        Private Sub OpenWindow(ByVal action As String, ByVal title As String)
            _ShownAs = action
            LastShown = Me

            Dim frm As New Form
            frm.Text = title & " - " & IO.Path.GetFileName(ReportFile.Replace("\", "/"))
            frm.Size = New Size(800, 600)
            frm.StartPosition = FormStartPosition.CenterScreen

            Dim tabs As New TabControl
            tabs.Dock = DockStyle.Fill

            Dim vars As New DataTable("Variables")
            vars.Columns.Add("Name", GetType(String))
            vars.Columns.Add("Value", GetType(String))
            For Each pair As KeyValuePair(Of String, Object) In Variables
                vars.Rows.Add(pair.Key, Convert.ToString(pair.Value))
            Next
            AddGridTab(tabs, "Variables", vars)
            For Each ds As DataSet In Data
                If ds Is Nothing Then Continue For
                For Each table As DataTable In ds.Tables
                    AddGridTab(tabs, table.TableName & " (" & table.Rows.Count & ")", table)
                Next
            Next

            Dim layout As New Label
            layout.Dock = DockStyle.Top
            layout.Height = 24
            layout.TextAlign = ContentAlignment.MiddleLeft
            layout.Text = "Layout: " & ReportFile

            frm.Controls.Add(tabs)
            frm.Controls.Add(layout)
            _Window = frm
            frm.Show()
        End Sub

        Private Shared Sub AddGridTab(ByVal tabs As TabControl, ByVal caption As String, ByVal table As DataTable)
            Dim grid As New DataGridView
            grid.Dock = DockStyle.Fill
            grid.ReadOnly = True
            grid.AllowUserToAddRows = False
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            grid.DataSource = table
            Dim page As New TabPage(caption)
            page.Controls.Add(grid)
            tabs.TabPages.Add(page)
        End Sub

    End Class

End Namespace
