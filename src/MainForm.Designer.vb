<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Url = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumberWords = New System.Windows.Forms.TextBox
        Me.CheckPage = New System.Windows.Forms.Button
        Me.StartString = New System.Windows.Forms.TextBox
        Me.EndString = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Url
        '
        Me.Url.Location = New System.Drawing.Point(62, 47)
        Me.Url.Name = "Url"
        Me.Url.Size = New System.Drawing.Size(554, 20)
        Me.Url.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(59, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "URL"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(59, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Number of Words"
        '
        'NumberWords
        '
        Me.NumberWords.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.NumberWords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumberWords.Location = New System.Drawing.Point(62, 194)
        Me.NumberWords.Name = "NumberWords"
        Me.NumberWords.Size = New System.Drawing.Size(100, 13)
        Me.NumberWords.TabIndex = 3
        '
        'CheckPage
        '
        Me.CheckPage.Location = New System.Drawing.Point(452, 191)
        Me.CheckPage.Name = "CheckPage"
        Me.CheckPage.Size = New System.Drawing.Size(164, 23)
        Me.CheckPage.TabIndex = 4
        Me.CheckPage.Text = "Check this page"
        Me.CheckPage.UseVisualStyleBackColor = True
        '
        'StartString
        '
        Me.StartString.Location = New System.Drawing.Point(62, 120)
        Me.StartString.Name = "StartString"
        Me.StartString.Size = New System.Drawing.Size(269, 20)
        Me.StartString.TabIndex = 5
        Me.StartString.Text = "<div id=" & Chr(34) & "VSProperty" & Chr(34) & ">"
        '
        'EndString
        '
        Me.EndString.Location = New System.Drawing.Point(347, 120)
        Me.EndString.Name = "EndString"
        Me.EndString.Size = New System.Drawing.Size(269, 20)
        Me.EndString.TabIndex = 6
        Me.EndString.Text = "<div class=" & Chr(34) & "MNPPart" & Chr(34) & ">"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(59, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Start Search String"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(344, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "End Search String"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 247)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.EndString)
        Me.Controls.Add(Me.StartString)
        Me.Controls.Add(Me.CheckPage)
        Me.Controls.Add(Me.NumberWords)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Url)
        Me.Name = "MainForm"
        Me.Text = "Count Words"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Url As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumberWords As System.Windows.Forms.TextBox
    Friend WithEvents CheckPage As System.Windows.Forms.Button
    Friend WithEvents StartString As System.Windows.Forms.TextBox
    Friend WithEvents EndString As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
