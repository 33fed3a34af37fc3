<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Form remplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDiretorio = New System.Windows.Forms.TextBox()
        Me.txtBanco = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtFirebird = New System.Windows.Forms.TextBox()
        Me.lblFirebird = New System.Windows.Forms.Label()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.fbdDirectory = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnFirebird = New System.Windows.Forms.Button()
        Me.btnBanco = New System.Windows.Forms.Button()
        Me.btnSistema = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Diretório do Sistema"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Banco de Dados"
        '
        'txtDiretorio
        '
        Me.txtDiretorio.Location = New System.Drawing.Point(119, 15)
        Me.txtDiretorio.Name = "txtDiretorio"
        Me.txtDiretorio.Size = New System.Drawing.Size(459, 20)
        Me.txtDiretorio.TabIndex = 2
        '
        'txtBanco
        '
        Me.txtBanco.Location = New System.Drawing.Point(119, 43)
        Me.txtBanco.Name = "txtBanco"
        Me.txtBanco.Size = New System.Drawing.Size(459, 20)
        Me.txtBanco.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(257, 121)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 44)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Execute"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtFirebird
        '
        Me.txtFirebird.Location = New System.Drawing.Point(119, 70)
        Me.txtFirebird.Name = "txtFirebird"
        Me.txtFirebird.Size = New System.Drawing.Size(459, 20)
        Me.txtFirebird.TabIndex = 6
        '
        'lblFirebird
        '
        Me.lblFirebird.AutoSize = True
        Me.lblFirebird.Location = New System.Drawing.Point(12, 73)
        Me.lblFirebird.Name = "lblFirebird"
        Me.lblFirebird.Size = New System.Drawing.Size(103, 13)
        Me.lblFirebird.TabIndex = 5
        Me.lblFirebird.Text = "Diretório Firebird/Bin"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'btnFirebird
        '
        Me.btnFirebird.BackColor = System.Drawing.Color.White
        Me.btnFirebird.BackgroundImage = Global.FirebirdShutDown.My.Resources.Resources.Lupa
        Me.btnFirebird.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFirebird.ForeColor = System.Drawing.Color.White
        Me.btnFirebird.Location = New System.Drawing.Point(584, 66)
        Me.btnFirebird.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFirebird.Name = "btnFirebird"
        Me.btnFirebird.Size = New System.Drawing.Size(27, 27)
        Me.btnFirebird.TabIndex = 9
        Me.btnFirebird.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFirebird.UseVisualStyleBackColor = False
        '
        'btnBanco
        '
        Me.btnBanco.BackColor = System.Drawing.Color.White
        Me.btnBanco.BackgroundImage = Global.FirebirdShutDown.My.Resources.Resources.Lupa
        Me.btnBanco.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBanco.ForeColor = System.Drawing.Color.White
        Me.btnBanco.Location = New System.Drawing.Point(584, 36)
        Me.btnBanco.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBanco.Name = "btnBanco"
        Me.btnBanco.Size = New System.Drawing.Size(27, 27)
        Me.btnBanco.TabIndex = 8
        Me.btnBanco.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBanco.UseVisualStyleBackColor = False
        '
        'btnSistema
        '
        Me.btnSistema.BackColor = System.Drawing.Color.White
        Me.btnSistema.BackgroundImage = Global.FirebirdShutDown.My.Resources.Resources.Lupa
        Me.btnSistema.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSistema.ForeColor = System.Drawing.Color.White
        Me.btnSistema.Location = New System.Drawing.Point(584, 7)
        Me.btnSistema.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSistema.Name = "btnSistema"
        Me.btnSistema.Size = New System.Drawing.Size(27, 27)
        Me.btnSistema.TabIndex = 7
        Me.btnSistema.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSistema.UseVisualStyleBackColor = False
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 177)
        Me.Controls.Add(Me.btnFirebird)
        Me.Controls.Add(Me.btnBanco)
        Me.Controls.Add(Me.btnSistema)
        Me.Controls.Add(Me.txtFirebird)
        Me.Controls.Add(Me.lblFirebird)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtBanco)
        Me.Controls.Add(Me.txtDiretorio)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Firebird Shutdown"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDiretorio As System.Windows.Forms.TextBox
    Friend WithEvents txtBanco As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtFirebird As System.Windows.Forms.TextBox
    Friend WithEvents lblFirebird As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSistema As System.Windows.Forms.Button
    Friend WithEvents btnBanco As System.Windows.Forms.Button
    Friend WithEvents btnFirebird As System.Windows.Forms.Button
    Friend WithEvents fbdDirectory As System.Windows.Forms.FolderBrowserDialog

End Class
