<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkPrompt = New System.Windows.Forms.CheckBox
        Me.chkOverwrite = New System.Windows.Forms.CheckBox
        Me.chkFingerprint = New System.Windows.Forms.CheckBox
        Me.btnTag = New System.Windows.Forms.Button
        Me.lvTagged = New System.Windows.Forms.ListView
        Me.colArtist = New System.Windows.Forms.ColumnHeader
        Me.colAlbum = New System.Windows.Forms.ColumnHeader
        Me.colTracks = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'chkPrompt
        '
        Me.chkPrompt.AutoSize = True
        Me.chkPrompt.Checked = True
        Me.chkPrompt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrompt.Location = New System.Drawing.Point(12, 12)
        Me.chkPrompt.Name = "chkPrompt"
        Me.chkPrompt.Size = New System.Drawing.Size(132, 17)
        Me.chkPrompt.TabIndex = 0
        Me.chkPrompt.Text = "Prompt for each track"
        '
        'chkOverwrite
        '
        Me.chkOverwrite.AutoSize = True
        Me.chkOverwrite.Location = New System.Drawing.Point(12, 35)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(164, 17)
        Me.chkOverwrite.TabIndex = 1
        Me.chkOverwrite.Text = "Overwrite existing comments"
        '
        'chkFingerprint
        '
        Me.chkFingerprint.AutoSize = True
        Me.chkFingerprint.Location = New System.Drawing.Point(12, 58)
        Me.chkFingerprint.Name = "chkFingerprint"
        Me.chkFingerprint.Size = New System.Drawing.Size(172, 17)
        Me.chkFingerprint.TabIndex = 2
        Me.chkFingerprint.Text = "Identify tracks by fingerprint"
        '
        'btnTag
        '
        Me.btnTag.Location = New System.Drawing.Point(12, 84)
        Me.btnTag.Name = "btnTag"
        Me.btnTag.Size = New System.Drawing.Size(160, 23)
        Me.btnTag.TabIndex = 3
        Me.btnTag.Text = "Tag Selected Tracks"
        '
        'lvTagged
        '
        Me.lvTagged.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colArtist, Me.colAlbum, Me.colTracks})
        Me.lvTagged.FullRowSelect = True
        Me.lvTagged.Location = New System.Drawing.Point(12, 116)
        Me.lvTagged.Name = "lvTagged"
        Me.lvTagged.Size = New System.Drawing.Size(396, 200)
        Me.lvTagged.TabIndex = 4
        Me.lvTagged.View = System.Windows.Forms.View.Details
        '
        'colArtist
        '
        Me.colArtist.Text = "Artist"
        Me.colArtist.Width = 160
        '
        'colAlbum
        '
        Me.colAlbum.Text = "Album"
        Me.colAlbum.Width = 160
        '
        'colTracks
        '
        Me.colTracks.Text = "Tracks"
        Me.colTracks.Width = 60
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 328)
        Me.Controls.Add(Me.lvTagged)
        Me.Controls.Add(Me.btnTag)
        Me.Controls.Add(Me.chkFingerprint)
        Me.Controls.Add(Me.chkOverwrite)
        Me.Controls.Add(Me.chkPrompt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "iTunes Tagger"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents chkFingerprint As System.Windows.Forms.CheckBox
    Friend WithEvents btnTag As System.Windows.Forms.Button
    Friend WithEvents lvTagged As System.Windows.Forms.ListView
    Friend WithEvents colArtist As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAlbum As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTracks As System.Windows.Forms.ColumnHeader

End Class
