''' <summary>
''' The modeless progress dialog of a long read or save. The caller sets the texts and the bar,
''' pumps the messages itself (Application.DoEvents) and checks IsAborting between rows.
''' </summary>
Public Class FWaitDialog

    Private _isAborting As Boolean = False

    Public ReadOnly Property IsAborting() As Boolean
        Get
            Return _isAborting
        End Get
    End Property

    Public WriteOnly Property MainMsg() As String
        Set(ByVal value As String)
            lblMainMsg.Text = value
        End Set
    End Property

    Public WriteOnly Property SubMsg() As String
        Set(ByVal value As String)
            lblSubMsg.Text = value
        End Set
    End Property

    Public WriteOnly Property ProgressMsg() As String
        Set(ByVal value As String)
            lblProgressMsg.Text = value
        End Set
    End Property

    Public WriteOnly Property ProgressMax() As Integer
        Set(ByVal value As Integer)
            pgbProgress.Maximum = value
        End Set
    End Property

    Public WriteOnly Property ProgressMin() As Integer
        Set(ByVal value As Integer)
            pgbProgress.Minimum = value
        End Set
    End Property

    Public WriteOnly Property ProgressStep() As Integer
        Set(ByVal value As Integer)
            pgbProgress.Step = value
        End Set
    End Property

    Public WriteOnly Property ProgressValue() As Integer
        Set(ByVal value As Integer)
            pgbProgress.Value = value
        End Set
    End Property

    Public Sub PerformStep()
        pgbProgress.PerformStep()
    End Sub

    ''' <summary>
    ''' From here on the work can no longer be cancelled.
    ''' </summary>
    Public Sub DisableButton()
        btnCancel.Enabled = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        _isAborting = True
    End Sub

End Class
