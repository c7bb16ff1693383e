<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Bundle_Q
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Bundle_Q))
        Me.Label_Bundle = New System.Windows.Forms.Label
        Me.Button_Response_Y = New System.Windows.Forms.Button
        Me.Label_Donate_2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label_Bundle
        '
        Me.Label_Bundle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label_Bundle.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Bundle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bundle.ForeColor = System.Drawing.Color.Black
        Me.Label_Bundle.Location = New System.Drawing.Point(12, 9)
        Me.Label_Bundle.Name = "Label_Bundle"
        Me.Label_Bundle.Size = New System.Drawing.Size(272, 174)
        Me.Label_Bundle.TabIndex = 113
        Me.Label_Bundle.Text = resources.GetString("Label_Bundle.Text")
        '
        'Button_Response_Y
        '
        Me.Button_Response_Y.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Response_Y.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Response_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Response_Y.Location = New System.Drawing.Point(290, 11)
        Me.Button_Response_Y.Name = "Button_Response_Y"
        Me.Button_Response_Y.Size = New System.Drawing.Size(108, 40)
        Me.Button_Response_Y.TabIndex = 114
        Me.Button_Response_Y.Text = "CONTINUE"
        Me.Button_Response_Y.UseVisualStyleBackColor = True
        '
        'Label_Donate_2
        '
        Me.Label_Donate_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Donate_2.BackColor = System.Drawing.Color.Gold
        Me.Label_Donate_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Donate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Donate_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Donate_2.ForeColor = System.Drawing.Color.Black
        Me.Label_Donate_2.Location = New System.Drawing.Point(12, 187)
        Me.Label_Donate_2.Name = "Label_Donate_2"
        Me.Label_Donate_2.Size = New System.Drawing.Size(383, 40)
        Me.Label_Donate_2.TabIndex = 116
        Me.Label_Donate_2.Text = "Note: if you don't want to install the software bundle, you can also register thi" & _
            "s version by donating."
        Me.Label_Donate_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-9, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(429, 23)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "== this window will not be displayed anymore =="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_Bundle_Q
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(406, 259)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_Donate_2)
        Me.Controls.Add(Me.Button_Response_Y)
        Me.Controls.Add(Me.Label_Bundle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Bundle_Q"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Bundle As System.Windows.Forms.Label
    Friend WithEvents Button_Response_Y As System.Windows.Forms.Button
    Friend WithEvents Label_Donate_2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
