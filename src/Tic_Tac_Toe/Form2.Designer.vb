Namespace Tic_Tac_Toe
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.components = New System.ComponentModel.Container()
        Me.LblGewinner1 = New System.Windows.Forms.Label()
        Me.LblGewinner2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LblGewinner1
        '
        Me.LblGewinner1.Font = New System.Drawing.Font("Microsoft Sans Serif", 120.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGewinner1.Location = New System.Drawing.Point(29, 80)
        Me.LblGewinner1.Name = "LblGewinner1"
        Me.LblGewinner1.Size = New System.Drawing.Size(1037, 330)
        Me.LblGewinner1.TabIndex = 1
        Me.LblGewinner1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblGewinner2
        '
        Me.LblGewinner2.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGewinner2.Location = New System.Drawing.Point(29, 444)
        Me.LblGewinner2.Name = "LblGewinner2"
        Me.LblGewinner2.Size = New System.Drawing.Size(1037, 148)
        Me.LblGewinner2.TabIndex = 2
        Me.LblGewinner2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 680)
        Me.Controls.Add(Me.LblGewinner2)
        Me.Controls.Add(Me.LblGewinner1)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LblGewinner1 As Label
    Friend WithEvents LblGewinner2 As Label
    Friend WithEvents Timer1 As Timer
End Class
End Namespace
