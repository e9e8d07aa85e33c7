''' <summary>
''' Examples of the date criteria that the Criteria tab accepts.
''' </summary>
Public Class dlgDates

    Private Sub dlgDates_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Lines are joined with Environment.NewLine so each example sits on its own line; the
        ' format shown, M/d/yyyy with "," between entries and "-" inside a range, is what
        ' DateRangesFromString parses.
        txtExamples.Text = String.Join(Environment.NewLine, {
            "Dates are written M/d/yyyy, without spaces.",
            "",
            "Months old:   6         messages older than 6 months",
            "Prior to:     1/20/2003   messages up to and including that day",
            "",
            "Ranges (entries joined by "",""; a range joined by ""-""):",
            "  5/1/2003                     that one day",
            "  1/20/2003-5/20/2003          first to last day, both included",
            "  1/1/2002-1/31/2002,6/1/2002  a range and another day"})
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' The dialog is opened with Show, not modally, so Close disposes it and the next Show
        ' creates a fresh default instance.
        Close()
    End Sub

End Class
