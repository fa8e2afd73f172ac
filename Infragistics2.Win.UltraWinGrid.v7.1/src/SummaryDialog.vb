' Lets the user choose which summaries (average, sum, minimum, maximum, count) apply to one grid
' column, then writes that choice back into the column band's summary collection. Show stores the
' column in columnValue and opens the form modally, owned by the grid's form. The visibility
' handler reads the column's SingleSummariesOnly setting to show either the checkbox panel or the
' radio panel, pre-checks controls from the summaries already present, and enables only the types
' that suit the column's data type. On OK, Show calls SyncSummaryWithCheckBox once per summary
' type to add or remove summaries and reports whether anything changed. columnValue must be set by
' Show before the form becomes visible, because the handler and the sync method both dereference
' Column.
#Region "Imports "

Imports System.ComponentModel
Imports Infragistics.Win

Imports Infragistics.Shared

#End Region ' Imports

Partial Public Class SummaryDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigned only in Show; until then it is Nothing, so Column, SyncSummaryWithCheckBox and the
    ''' visibility handler must not run before Show.
    ''' </summary>
    Private columnValue As UltraGridColumn = Nothing

    ''' <summary>
    ''' Strings are localized after InitializeComponent because the controls they label must already
    ''' exist.
    ''' </summary>
    Friend Sub New()
        MyBase.New()

        InitializeComponent()

        ' Localize strings.
        '
        InitializeDialogStrings()
    End Sub

    ''' <summary>
    ''' Each label comes from SR.GetString by resource key; a checkbox and the radio for the same
    ''' summary type share one text key and one accessible-description key, so both modes read
    ''' alike.
    ''' </summary>
    Private Sub InitializeDialogStrings()
        Me.averageCheckBox.Text = Infragistics.Shared.SR.GetString("SummaryDialogAverage")
        Me.countCheckBox.Text = Infragistics.Shared.SR.GetString("SummaryDialogCount")
        Me.maximumCheckBox.Text = Infragistics.Shared.SR.GetString("SummaryDialogMaximum")
        Me.minimumCheckBox.Text = Infragistics.Shared.SR.GetString("SummaryDialogMinimum")
        Me.okButton.Text = Infragistics.Shared.SR.GetString("SummaryDialog_Button_OK")
        Me.sumCheckBox.Text = Infragistics.Shared.SR.GetString("SummaryDialogSum")
        Me.cancelDialogButton.Text = Infragistics.Shared.SR.GetString("SummaryDialog_Button_Cancel")
        Me.Text = Infragistics.Shared.SR.GetString("LDR_SelectSummaries")
        Me.averageRadio.Text = Infragistics.Shared.SR.GetString("SummaryDialogAverage")
        Me.countRadio.Text = Infragistics.Shared.SR.GetString("SummaryDialogCount")
        Me.maximumRadio.Text = Infragistics.Shared.SR.GetString("SummaryDialogMaximum")
        Me.minimumRadio.Text = Infragistics.Shared.SR.GetString("SummaryDialogMinimum")
        Me.sumRadio.Text = Infragistics.Shared.SR.GetString("SummaryDialogSum")
        Me.noneRadio.Text = Infragistics.Shared.SR.GetString("SummaryDialogNone")

        ' AccessibleName and AccessibleDescription
        ' 
        Me.AccessibleName = Me.Text
        Me.AccessibleDescription = Infragistics.Shared.SR.GetString("LDR_SelectSummaries_AccessibleDescription")

        ' Control accessible names are likewise copied from their localized Text, which is why
        ' this block follows the text assignments.
        Me.averageCheckBox.AccessibleName = Me.averageCheckBox.Text
        Me.averageCheckBox.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogAverage_AccessibleDescription")
        Me.averageRadio.AccessibleName = Me.averageRadio.Text
        Me.averageRadio.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogAverage_AccessibleDescription")

        Me.countCheckBox.AccessibleName = Me.countCheckBox.Text
        Me.countCheckBox.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogCount_AccessibleDescription")
        Me.countRadio.AccessibleName = Me.countRadio.Text
        Me.countRadio.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogCount_AccessibleDescription")

        Me.maximumCheckBox.AccessibleName = Me.maximumCheckBox.Text
        Me.maximumCheckBox.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogMaximum_AccessibleDescription")
        Me.maximumRadio.AccessibleName = Me.maximumRadio.Text
        Me.maximumRadio.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogMaximum_AccessibleDescription")

        Me.minimumCheckBox.AccessibleName = Me.minimumCheckBox.Text
        Me.minimumCheckBox.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogMinimum_AccessibleDescription")
        Me.minimumRadio.AccessibleName = Me.minimumRadio.Text
        Me.minimumRadio.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogMinimum_AccessibleDescription")

        Me.sumCheckBox.AccessibleName = Me.sumCheckBox.Text
        Me.sumCheckBox.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogSum_AccessibleDescription")
        Me.sumRadio.AccessibleName = Me.sumRadio.Text
        Me.sumRadio.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogSum_AccessibleDescription")
        Me.noneRadio.AccessibleName = Me.noneRadio.Text
        Me.noneRadio.AccessibleDescription = Infragistics.Shared.SR.GetString("SummaryDialogNone_AccessibleDescription")

        okButton.AccessibleName = okButton.Text
        cancelDialogButton.AccessibleName = cancelDialogButton.Text
    End Sub

    Private Sub checkBoxCheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Returns the column passed to Show, or Nothing before the first Show.
    ''' </summary>
    Private ReadOnly Property Column() As UltraGridColumn
        Get
            Return Me.columnValue
        End Get
    End Property

    ''' <summary>
    ''' Makes one summary type for the column match a control's checked state. FindSummary locates
    ''' an existing summary of this type for the column. When checked and none exists, one is added
    ''' with the column as both source and position column. When unchecked and one exists, it is
    ''' removed. Returns True only when the collection was modified; for example, checked with a
    ''' summary already present returns False and adds no duplicate.
    ''' </summary>
    Private Function SyncSummaryWithCheckBox(ByVal checkBoxChecked As Boolean, ByVal summaryType As SummaryType) As Boolean
        Dim summaries As SummarySettingsCollection = Me.Column.Band.Summaries
        Dim summary As SummarySettings = summaries.FindSummary(Me.Column, summaryType, True)
        If checkBoxChecked Then
            If summary Is Nothing Then
                summaries.Add(summaryType, Nothing, Me.Column, SummaryPosition.UseSummaryPositionColumn, Me.Column)
                Return True
            End If
        Else

            If Not summary Is Nothing Then
                summaries.Remove(summary)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Throws ArgumentNullException when the column, its band or its DataType is missing, since the
    ''' dialog needs all three. Returns False on Cancel or when OK leaves every summary as it was.
    ''' </summary>
    Friend Overloads Function Show(ByVal gridColumn As UltraGridColumn) As Boolean
        If gridColumn Is Nothing OrElse gridColumn.Band Is Nothing OrElse gridColumn.DataType Is Nothing Then
            Throw New ArgumentNullException(Infragistics.Shared.SR.GetString("LE_ArgumentNullException_149"), Infragistics.Shared.SR.GetString("LE_ArgumentNullException_103"))
        End If

        Me.columnValue = gridColumn

        ' Any failure while finding the grid's form is swallowed and leaves f as Nothing, so the
        ' dialog is then shown without an explicit owner.
        Dim f As IWin32Window = Nothing
        Try
            ' The grid's parent form is used as the owner of the dialog.
            f = Me.Column.Layout.Grid.FindForm()
        Catch
        End Try

        Dim result As DialogResult
        result = MyBase.ShowDialog(f)

        ' Each sync call comes before OrElse so it always runs. Written as "changed OrElse
        ' Sync(...)", the later types would be skipped once one change was found.
        Dim changed As Boolean = False
        If System.Windows.Forms.DialogResult.OK = result Then

            ' In single mode the radios drive the sync, and every type whose radio is unchecked
            ' has its summary removed. So at most one of the five types survives, and when none of
            ' the five radios is checked all of them are removed.
            If Me.Column.SingleSummariesOnly Then
                changed = Me.SyncSummaryWithCheckBox(Me.averageRadio.Checked, SummaryType.Average) OrElse changed
                changed = Me.SyncSummaryWithCheckBox(Me.sumRadio.Checked, SummaryType.Sum) OrElse changed
                changed = Me.SyncSummaryWithCheckBox(Me.minimumRadio.Checked, SummaryType.Minimum) OrElse changed
                changed = Me.SyncSummaryWithCheckBox(Me.maximumRadio.Checked, SummaryType.Maximum) OrElse changed
                changed = Me.SyncSummaryWithCheckBox(Me.countRadio.Checked, SummaryType.Count) OrElse changed
            Else
                ' In multi mode each checkbox is independent; for example, checking Sum and
                ' clearing Count adds a Sum summary and removes a Count summary, and both calls
                ' return True.
                changed = Me.SyncSummaryWithCheckBox(Me.averageCheckBox.Checked, SummaryType.Average) OrElse changed
                changed = Me.SyncSummaryWithCheckBox(Me.sumCheckBox.Checked, SummaryType.Sum) OrElse changed
                changed = Me.SyncSummaryWithCheckBox(Me.minimumCheckBox.Checked, SummaryType.Minimum) OrElse changed
                changed = Me.SyncSummaryWithCheckBox(Me.maximumCheckBox.Checked, SummaryType.Maximum) OrElse changed
                changed = Me.SyncSummaryWithCheckBox(Me.countCheckBox.Checked, SummaryType.Count) OrElse changed
            End If
        End If

        Return changed
    End Function

    ''' <summary>
    ''' Sets up the form each time it becomes visible, using the column stored by Show.
    ''' </summary>
    Private Sub SummaryDialog_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Hiding the form on close also raises this event; returning here keeps the setup from
        ' running again.
        If Not Me.Visible Then Return

        Dim singleSummary As Boolean = Me.Column.SingleSummariesOnly
        ' Exactly one panel is visible: checkboxes when several summaries are allowed, radios when
        ' only one is.
        Me.panelCheckboxes.Visible = Not singleSummary
        Me.panelRadios.Visible = singleSummary


        Dim currentColumn As UltraGridColumn = Me.Column
        ' Guards against a missing column or data type, though Show already rejects both.
        Dim dataType As Type = If(currentColumn IsNot Nothing, currentColumn.DataType, Nothing)

        If currentColumn IsNot Nothing AndAlso dataType IsNot Nothing Then
            ' Turn off all the controls...they get turned on base on thier applicability for the specified column
            '
            Me.averageCheckBox.Enabled = False
            Me.countCheckBox.Enabled = False
            Me.minimumCheckBox.Enabled = False
            Me.maximumCheckBox.Enabled = False
            Me.sumCheckBox.Enabled = False

            Me.averageRadio.Enabled = False
            Me.countRadio.Enabled = False
            Me.minimumRadio.Enabled = False
            Me.maximumRadio.Enabled = False
            Me.sumRadio.Enabled = False

            ' Band is non-null here because Show rejects a column without one.
            Dim summarySettingsColl As SummarySettingsCollection = Me.Column.Band.Summaries


            ' Let's go through and initialize the checkboxes
            ' based on currently applied summaries.

            If Not summarySettingsColl Is Nothing Then
                ' Checked state is set even for controls that stay disabled below. For example, an
                ' existing Sum summary on a Date column shows as checked but disabled, and because
                ' Checked stays True, OK keeps that summary.
                If singleSummary Then
                    Me.averageRadio.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Average, True) Is Nothing
                    Me.countRadio.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Count, True) Is Nothing
                    Me.minimumRadio.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Minimum, True) Is Nothing
                    Me.maximumRadio.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Maximum, True) Is Nothing
                    Me.sumRadio.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Sum, True) Is Nothing
                Else
                    Me.averageCheckBox.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Average, True) Is Nothing
                    Me.countCheckBox.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Count, True) Is Nothing
                    Me.minimumCheckBox.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Minimum, True) Is Nothing
                    Me.maximumCheckBox.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Maximum, True) Is Nothing
                    Me.sumCheckBox.Checked = Not summarySettingsColl.FindSummary(Me.Column, SummaryType.Sum, True) Is Nothing
                End If
            End If


            ' Enable the appropriate controls.
            ' 
            If currentColumn.IsColumnNumeric Then
                If singleSummary Then
                    Me.averageRadio.Enabled = True
                    Me.countRadio.Enabled = True
                    Me.minimumRadio.Enabled = True
                    Me.maximumRadio.Enabled = True
                    Me.sumRadio.Enabled = True
                Else
                    Me.averageCheckBox.Enabled = True
                    Me.countCheckBox.Enabled = True
                    Me.minimumCheckBox.Enabled = True
                    Me.maximumCheckBox.Enabled = True
                    Me.sumCheckBox.Enabled = True
                End If
            ElseIf Object.ReferenceEquals(GetType(Date), dataType) Then
                If singleSummary Then
                    Me.countRadio.Enabled = True
                    Me.minimumRadio.Enabled = True
                    Me.maximumRadio.Enabled = True
                Else
                    Me.countCheckBox.Enabled = True
                    Me.minimumCheckBox.Enabled = True
                    Me.maximumCheckBox.Enabled = True
                End If
            ElseIf GetType(IComparable).IsAssignableFrom(dataType) Then
                If singleSummary Then
                    Me.countRadio.Enabled = True
                    Me.minimumRadio.Enabled = True
                    Me.maximumRadio.Enabled = True
                Else
                    Me.countCheckBox.Enabled = True
                    Me.minimumCheckBox.Enabled = True
                    Me.maximumCheckBox.Enabled = True
                End If
            Else
                If singleSummary Then
                    Me.countRadio.Enabled = True
                Else
                    Me.countCheckBox.Enabled = True
                End If
            End If


        End If


    End Sub

    ''' <summary>
    ''' Exposes the form's inbox control styler so callers can apply app styling to the dialog's
    ''' controls.
    ''' </summary>
    Friend ReadOnly Property InboxControlStyler() As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
        Get
            Return Me.inboxControlStyler1
        End Get
    End Property

End Class
