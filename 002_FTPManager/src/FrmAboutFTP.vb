''' <summary>
''' Shows the program's title and version in an About window that closes when OK is pressed.
''' DefInstance hands out one shared window and builds a new one only when none exists yet or the
''' last one was disposed, so repeated requests reuse the open form.
''' </summary>
Public Class FrmAboutFTP

    Private Shared m_Instance As FrmAboutFTP

    ''' <summary>
    ''' The open About form, or a new one once the last was closed.
    ''' </summary>
    Public Shared ReadOnly Property DefInstance() As FrmAboutFTP
        Get
            If m_Instance Is Nothing OrElse m_Instance.IsDisposed Then
                m_Instance = New FrmAboutFTP
            End If
            Return m_Instance
        End Get
    End Property

    Private Sub FrmAboutFTP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        LabTitle.Text = My.Application.Info.Title
        LabVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

End Class
