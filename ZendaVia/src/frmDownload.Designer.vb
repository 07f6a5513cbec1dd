<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownload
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
        Me.btnAbmelden = New System.Windows.Forms.Button()
        Me.btnGliederungDownloaden = New System.Windows.Forms.Button()
        Me.lbxGliederung = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAnmelden = New System.Windows.Forms.Button()
        Me.tbxLizenznummer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbxBenutzernummer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnAbmelden
        '
        Me.btnAbmelden.Location = New System.Drawing.Point(181, 143)
        Me.btnAbmelden.Name = "btnAbmelden"
        Me.btnAbmelden.Size = New System.Drawing.Size(75, 23)
        Me.btnAbmelden.TabIndex = 19
        Me.btnAbmelden.Text = "Abmelden"
        Me.btnAbmelden.UseVisualStyleBackColor = True
        '
        'btnGliederungDownloaden
        '
        Me.btnGliederungDownloaden.Location = New System.Drawing.Point(18, 331)
        Me.btnGliederungDownloaden.Name = "btnGliederungDownloaden"
        Me.btnGliederungDownloaden.Size = New System.Drawing.Size(238, 23)
        Me.btnGliederungDownloaden.TabIndex = 18
        Me.btnGliederungDownloaden.Text = "Ausgewählte Gliederung downloaden"
        Me.btnGliederungDownloaden.UseVisualStyleBackColor = True
        '
        'lbxGliederung
        '
        Me.lbxGliederung.FormattingEnabled = True
        Me.lbxGliederung.ItemHeight = 15
        Me.lbxGliederung.Location = New System.Drawing.Point(18, 186)
        Me.lbxGliederung.Name = "lbxGliederung"
        Me.lbxGliederung.Size = New System.Drawing.Size(238, 139)
        Me.lbxGliederung.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Gliederungen in der Lizenz"
        '
        'btnAnmelden
        '
        Me.btnAnmelden.Location = New System.Drawing.Point(156, 114)
        Me.btnAnmelden.Name = "btnAnmelden"
        Me.btnAnmelden.Size = New System.Drawing.Size(100, 23)
        Me.btnAnmelden.TabIndex = 15
        Me.btnAnmelden.Text = "Anmelden"
        Me.btnAnmelden.UseVisualStyleBackColor = True
        '
        'tbxLizenznummer
        '
        Me.tbxLizenznummer.Location = New System.Drawing.Point(156, 76)
        Me.tbxLizenznummer.Name = "tbxLizenznummer"
        Me.tbxLizenznummer.Size = New System.Drawing.Size(100, 23)
        Me.tbxLizenznummer.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 15)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Lizenznummer"
        '
        'tbxBenutzernummer
        '
        Me.tbxBenutzernummer.Location = New System.Drawing.Point(156, 47)
        Me.tbxBenutzernummer.Name = "tbxBenutzernummer"
        Me.tbxBenutzernummer.Size = New System.Drawing.Size(100, 23)
        Me.tbxBenutzernummer.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 15)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Benutzernummer"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "LANLAVIK Online"
        '
        'frmDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(277, 375)
        Me.Controls.Add(Me.btnAbmelden)
        Me.Controls.Add(Me.btnGliederungDownloaden)
        Me.Controls.Add(Me.lbxGliederung)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnAnmelden)
        Me.Controls.Add(Me.tbxLizenznummer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbxBenutzernummer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download Gliederung von LANLAVIK Online"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAbmelden As Button
    Friend WithEvents btnGliederungDownloaden As Button
    Friend WithEvents lbxGliederung As ListBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btnAnmelden As Button
    Friend WithEvents tbxLizenznummer As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tbxBenutzernummer As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
End Class
