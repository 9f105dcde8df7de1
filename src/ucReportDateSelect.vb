' Asks the user for a date range in a modal dialog. GetDateRange shows the control, and OK copies
' both pickers into FromDate and ToDate before closing the parent form with an OK result.
Imports qualafen.data.components
Imports qualafen.data

Public Class ucReportDateSelect

    Dim m_dteFrom As Date = New Date()
    Dim m_dteTo As Date = New Date()

    Public Property FromDate() As Date
        Get
            Return m_dteFrom
        End Get
        Set(ByVal value As Date)
            m_dteFrom = value
        End Set
    End Property


    Public Property ToDate() As Date
        Get
            Return m_dteTo
        End Get
        Set(ByVal value As Date)
            m_dteTo = value
        End Set
    End Property


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The dates are copied only on OK, with no check that the from date precedes the to date.
        FromDate = dtepckFrom.Value
        ToDate = dtepckTo.Value

        Me.ParentForm.DialogResult = Windows.Forms.DialogResult.OK
        Me.ParentForm.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.ParentForm.Close()
    End Sub

    ''' <summary>
    ''' Returns a list of from then to on OK and an empty list otherwise, so callers should check
    ''' Count before indexing.
    ''' </summary>
    Public Shared Function GetDateRange() As List(Of Date)
        Dim lstDates As New List(Of Date)

        Using ucRpt As New ucReportDateSelect

            Select Case ucRpt.ShowDialogOnMdiChild(False)

                Case Windows.Forms.DialogResult.OK
                    lstDates.Add(ucRpt.FromDate)
                    lstDates.Add(ucRpt.ToDate)
            End Select
            Return lstDates
        End Using

    End Function

End Class
