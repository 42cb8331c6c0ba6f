<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmartProductChangeLog
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.wbProductChangeLog = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'wbProductChangeLog
        '
        Me.wbProductChangeLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbProductChangeLog.Location = New System.Drawing.Point(0, 0)
        Me.wbProductChangeLog.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbProductChangeLog.Name = "wbProductChangeLog"
        Me.wbProductChangeLog.Size = New System.Drawing.Size(506, 259)
        Me.wbProductChangeLog.TabIndex = 1
        '
        'SmartProductChangeLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.wbProductChangeLog)
        Me.Name = "SmartProductChangeLog"
        Me.Size = New System.Drawing.Size(506, 259)
        Me.ResumeLayout(False)

    End Sub

End Class
