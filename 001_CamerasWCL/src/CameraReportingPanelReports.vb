''' <summary>
''' Shows the selected camera's reports in a list box, filtered by source and by type and sorted
''' newest first, with the chosen report's title and description in two text boxes. Assigning
''' SelectedCamera resets both filters to All and then rebuilds the list through
''' UpdateFilterReports. The filter menu items only record a choice in the shared filter fields and
''' the header labels, and the list is rebuilt only when the filter button is pressed. Each list box
''' position matches the same position in _CurrentReportsList, which the selection handler indexes
''' into. Saving persists the camera's reports and then reloads the view with the filters reset.
''' </summary>
Public Class CameraReportingPanelReports

    '###############################################################################################################################
    '   PROPERTIES
    '###############################################################################################################################
    Private _SelectedCamera As Camera
    ''' <summary>
    ''' Every assignment triggers a full refresh with the filters reset, even when the same camera
    ''' is assigned again; assigning Nothing disables the whole panel.
    ''' </summary>
    Public Property SelectedCamera As Camera
        Get
            Return _SelectedCamera
        End Get
        Set(ByVal value As Camera)
            _SelectedCamera = value
            ' Update reports list:
            UpdateReports()
        End Set
    End Property

    ''' <summary>
    ''' Holds the filtered reports in time-descending order; item i of the list box shows entry i
    ''' here, so the two must always be filled together.
    ''' </summary>
    Private _CurrentReportsList As List(Of CameraReport)

    Private _CurrentReport As CameraReport = Nothing
    ''' <summary>
    ''' The filter fields are written only by the menu click handlers and read by
    ''' UpdateFilterReports; All means that axis is not filtered.
    ''' </summary>
    Private _CurrentSource As CameraReportSource = CameraReportSource.All
    Private _CurrentType As CameraReportType = CameraReportType.All

    '###############################################################################################################################
    '   METHODS
    '###############################################################################################################################
    Public Sub UpdateReports()
        ' Reset filters:
        CMS_SourceFilter_All.PerformClick()
        ' PerformClick runs the click handlers at once, so both filter fields are All before the
        ' rebuild reads them.
        CMS_TypeFilter_All.PerformClick()

        ' Update filtered reports:
        UpdateFilterReports()
    End Sub
    ''' <summary>
    ''' Rebuilds the view in this order: source filter, then type filter, then a sort by Time
    ''' descending. For example, with source Device and type Error, only reports matching both
    ''' remain, and the newest is at index 0.
    ''' </summary>
    Public Sub UpdateFilterReports()
        ' Show wait cursor:
        UseWaitCursor = True
        ' Paired with the ResumeLayout at the end, so the list and text boxes are redrawn once
        ' rather than on every change.
        SuspendLayout()

        If _SelectedCamera IsNot Nothing Then
            Enabled = True

            ' Clear current reports list:
            If _CurrentReportsList IsNot Nothing Then
                _CurrentReportsList.Clear()
            End If

            ' Clear reports list panels:
            ReportsList_KLB.Items.Clear()
            Report_KTB_Title.Clear()
            Report_KTB_Details.Clear()

            ' Retrieve filtered reports list (by 'source'):
            Dim _SourceReports As List(Of CameraReport)
            ' With source All, the Where clause is skipped and every report of the camera is kept.
            If _CurrentSource = CameraReportSource.All Then
                _SourceReports = (
                    From cr As CameraReport In _SelectedCamera.Reporting.ReportsList
                    Select cr
                    ).ToList
            Else
                _SourceReports = (
                    From cr As CameraReport In _SelectedCamera.Reporting.ReportsList
                    Where cr.Source = _CurrentSource
                    Select cr
                    ).ToList
            End If

            ' Retrieve selected camera reports list (by 'type'):
            If _CurrentType = CameraReportType.All Then
                ' Regin all ('order by descending' requires specification of type to allow 'select' to return List(Of CameraReport)):
                _CurrentReportsList = (
                    From cr As CameraReport In (
                        From cr As CameraReport In _SourceReports
                        Order By cr.Time Descending
                    )
                    Select cr
                ).ToList
            Else
                ' Regin filtered by 'type' ('order by' requires specification of type to allow 'select' to return List(Of CameraReport)):
                _CurrentReportsList = (
                    From cr As CameraReport In (
                        From cr As CameraReport In _SourceReports
                        Where cr.Type = _CurrentType
                        Order By cr.Time Descending
                     )
                    Select cr
                ).ToList
            End If

            ' Fill list with reports:
            For Each _Report As CameraReport In _CurrentReportsList
                ' Adds one item per report in the sorted order, which keeps list box indexes
                ' aligned with _CurrentReportsList.
                ReportsList_KLB.Items.Add(_Report.Time.ToLongText)
            Next
            Dim _Count As Integer = _CurrentReportsList.Count
            ' With zero reports, the list and the report group are disabled and no item is
            ' selected, so the title and details stay cleared.
            If _Count > 0 Then
                ' Enable controls:
                ReportsList_KLB.Enabled = True
                Report_KG.Enabled = True

                ' Select first camera report:
                SelectFirstReport()
            Else
                ' Disable controls:
                ReportsList_KLB.Enabled = False
                Report_KG.Enabled = False
            End If

            ' The Integer count is converted implicitly to the label's string.
            HeaderTSL_ItemsCount.Text = _Count
        Else
            ' No camera selected, disable control:
            Enabled = False
        End If

        ' Hide wait cursor:
        ResumeLayout()
        UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' After persisting, UpdateReports resets both filters to All, so any active filter is dropped
    ''' after a save. The panel is disabled for the duration of the call.
    ''' </summary>
    Public Sub SaveReports()
        If _SelectedCamera IsNot Nothing Then
            ' Show wait cursor:
            UseWaitCursor = True
            SuspendLayout()
            Enabled = False

            _SelectedCamera.Reporting.PersistReports()

            ' Update camera reports list:
            UpdateReports()

            ' Hide wait cursor:
            Enabled = True
            ResumeLayout()
            UseWaitCursor = False
        End If
    End Sub

    ' Reports list methods:
    Private Sub SelectFirstReport()
        ' Clearing the selection first makes the assignment of item 0 a real change, so
        ' SelectedValueChanged fires and the details are redrawn. The caller calls this only when
        ' the count is above zero, so Items(0) exists.
        ReportsList_KLB.SelectedItem = Nothing
        ReportsList_KLB.SelectedItem = ReportsList_KLB.Items(0)
    End Sub

    ' Reports list events:
    Private Sub ReportsList_KLB_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportsList_KLB.SelectedValueChanged
        ' SelectedIndex is -1 when nothing is selected, for example after the items are cleared.
        Dim _ReportIndex As Integer = ReportsList_KLB.SelectedIndex
        If _ReportIndex >= 0 Then
            ' Display selected report:
            _CurrentReport = _CurrentReportsList(_ReportIndex)
            Report_KTB_Title.Text = _CurrentReport.Source.ToText & " - " & _CurrentReport.Type.ToText
            Report_KTB_Details.Text = _CurrentReport.Description
        Else
            ' Nothing is selected, clear edit boxes:
            _CurrentReport = Nothing
            Report_KTB_Title.Clear()
            Report_KTB_Details.Clear()
        End If

    End Sub

    ' Filters events:
    Private Sub CMS_SourceFilter_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SourceFilter_All.Click
        ' The source handlers only store the choice and update the button label; the list is not
        ' refreshed until the filter button is pressed.
        _CurrentSource = CameraReportSource.All
        HeaderTSB_SourceFilter.Text = "All"
    End Sub
    Private Sub CMS_SourceFilter_Infos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SourceFilter_Infos.Click
        _CurrentSource = CameraReportSource.Infos
        HeaderTSB_SourceFilter.Text = "Infos"
    End Sub
    Private Sub CMS_SourceFilter_Device_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SourceFilter_Device.Click
        _CurrentSource = CameraReportSource.Device
        HeaderTSB_SourceFilter.Text = "Device"
    End Sub
    Private Sub CMS_SourceFilter_Imaging_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SourceFilter_Imaging.Click
        _CurrentSource = CameraReportSource.Imaging
        HeaderTSB_SourceFilter.Text = "Imaging"
    End Sub
    Private Sub CMS_SourceFilter_Recording_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SourceFilter_Recording.Click
        _CurrentSource = CameraReportSource.Recording
        HeaderTSB_SourceFilter.Text = "Recording"
    End Sub
    Private Sub CMS_SourceFilter_Watching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SourceFilter_Watching.Click
        _CurrentSource = CameraReportSource.Watching
        HeaderTSB_SourceFilter.Text = "Watching"
    End Sub
    ''' <summary>
    ''' The type handlers work like the source handlers: they store the choice and set the label,
    ''' with no refresh.
    ''' </summary>
    Private Sub CMS_TypeFilter_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TypeFilter_All.Click
        _CurrentType = CameraReportType.All
        HeaderTSB_TypeFilter.Text = "All"
    End Sub
    Private Sub CMS_TypeFilter_Activities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TypeFilter_Activities.Click
        _CurrentType = CameraReportType.Activity
        HeaderTSB_TypeFilter.Text = "Activities"
    End Sub
    Private Sub CMS_TypeFilter_Errors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TypeFilter_Errors.Click
        _CurrentType = CameraReportType.Error
        HeaderTSB_TypeFilter.Text = "Errors"
    End Sub

    ' Header events:
    Private Sub HeaderTSB_Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderTSB_Filter.Click
        ' Rebuilds the list using whatever source and type are currently stored.
        UpdateFilterReports()
    End Sub
    Private Sub HeaderTSB_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderTSB_Update.Click
        ' Same steps as UpdateReports: reset both filters, then rebuild from the camera's current
        ' reports.
        CMS_SourceFilter_All.PerformClick()
        CMS_TypeFilter_All.PerformClick()
        UpdateFilterReports()
    End Sub
    Private Sub HeaderTSB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderTSB_Save.Click
        ' Does nothing when no camera is selected, because SaveReports checks for one first.
        SaveReports()
    End Sub

End Class
