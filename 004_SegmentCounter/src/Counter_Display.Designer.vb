<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Counter_Display
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picImage3 = New System.Windows.Forms.PictureBox()
        Me.picImage2 = New System.Windows.Forms.PictureBox()
        Me.picImage1 = New System.Windows.Forms.PictureBox()
        Me.picImage4 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picImage3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.picImage3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picImage2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picImage1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.picImage4, 3, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(131, 35)
        Me.TableLayoutPanel1.TabIndex = 13
        '
        'picImage3
        '
        Me.picImage3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picImage3.Location = New System.Drawing.Point(67, 3)
        Me.picImage3.Name = "picImage3"
        Me.picImage3.Size = New System.Drawing.Size(26, 29)
        Me.picImage3.TabIndex = 12
        Me.picImage3.TabStop = False
        '
        'picImage2
        '
        Me.picImage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picImage2.Location = New System.Drawing.Point(35, 3)
        Me.picImage2.Name = "picImage2"
        Me.picImage2.Size = New System.Drawing.Size(26, 29)
        Me.picImage2.TabIndex = 11
        Me.picImage2.TabStop = False
        '
        'picImage1
        '
        Me.picImage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picImage1.Location = New System.Drawing.Point(3, 3)
        Me.picImage1.Name = "picImage1"
        Me.picImage1.Size = New System.Drawing.Size(26, 29)
        Me.picImage1.TabIndex = 10
        Me.picImage1.TabStop = False
        '
        'picImage4
        '
        Me.picImage4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picImage4.Location = New System.Drawing.Point(99, 3)
        Me.picImage4.Name = "picImage4"
        Me.picImage4.Size = New System.Drawing.Size(29, 29)
        Me.picImage4.TabIndex = 13
        Me.picImage4.TabStop = False
        '
        'Counter_Display
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "Counter_Display"
        Me.Size = New System.Drawing.Size(131, 35)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picImage3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picImage3 As System.Windows.Forms.PictureBox
    Friend WithEvents picImage2 As System.Windows.Forms.PictureBox
    Friend WithEvents picImage1 As System.Windows.Forms.PictureBox
    Friend WithEvents picImage4 As System.Windows.Forms.PictureBox

End Class
