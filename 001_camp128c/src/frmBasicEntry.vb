Imports System.Text.RegularExpressions

Public Class frmBasicEntry

    Private m_Cancelled As Boolean = True

    Private m_Data As String
    Private m_pattern As String = ""

    Private Reg As Regex
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Sub New(ByVal pattern As String)
        Me.New()
        m_pattern = pattern

    End Sub
    Sub New(ByVal Title As String, ByVal pattern As String)
        Me.New()
        m_pattern = pattern
        lblEnterTitle.Text = Title

    End Sub
    ReadOnly Property Data() As String
        Get
            Return m_Data
        End Get
    End Property
    ReadOnly Property Cancelled() As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Matches anywhere in the text unless the pattern is anchored; a failed match keeps the
        ' dialog open.
        If Not Regex.IsMatch(txtData.Text, m_pattern) Then
            MessageBox.Show("This value is invalid. Please try a different value.", "Invalid value")
            Exit Sub
        End If
        m_Cancelled = False
        m_Data = txtData.Text
        ' Closing ends the modal ShowDialog but keeps the form, so the caller can still read Data.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unlike Data, returns the current text whether or not it passed validation.
    ''' </summary>
    ReadOnly Property Value() As String
        Get
            Return txtData.Text
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_Cancelled = True
        Me.Close()
    End Sub
End Class
