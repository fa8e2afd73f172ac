Partial Class MyWebBrowser
    Inherits System.Windows.Forms.UserControl

    'MyWebBrowser overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        Try
            If _tempfile <> String.Empty Then
                If System.IO.File.Exists(_tempfile) Then
                    Try
                        System.IO.File.Delete(_tempfile)
                    Catch ex As Exception
                    Finally
                        _tempfile = String.Empty
                    End Try
                End If
            End If
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try

        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MyWebBrowser))
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxWebBrowser1
        '
        Me.AxWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWebBrowser1.Enabled = True
        Me.AxWebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.AxWebBrowser1.OcxState = CType(resources.GetObject("AxWebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser1.Size = New System.Drawing.Size(272, 240)
        Me.AxWebBrowser1.TabIndex = 0
        '
        'MyWebBrowser
        '
        Me.Controls.Add(Me.AxWebBrowser1)
        Me.Name = "MyWebBrowser"
        Me.Size = New System.Drawing.Size(272, 240)
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
