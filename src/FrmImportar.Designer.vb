<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportar
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Back = New System.Windows.Forms.ToolStripButton()
        Me.Home = New System.Windows.Forms.ToolStripButton()
        Me.Recarregar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Dim Proxima As System.Windows.Forms.ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 36)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(893, 524)
        Me.WebBrowser1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(3)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Back, Proxima, Me.Home, Me.PrintToolStripButton, Me.Recarregar, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(893, 33)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Back
        '
        Me.Back.AutoSize = False
        Me.Back.BackColor = System.Drawing.Color.Transparent
        Me.Back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Back.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Back.Image = Global.SelveTor.My.Resources.Resources.back
        Me.Back.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Back.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Back.Name = "Back"
        Me.Back.Size = New System.Drawing.Size(30, 30)
        Me.Back.Text = "Back"
        '
        'Proxima
        '
        Proxima.AutoSize = False
        Proxima.BackColor = System.Drawing.Color.Transparent
        Proxima.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Proxima.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Proxima.Image = Global.SelveTor.My.Resources.Resources._Next
        Proxima.ImageTransparentColor = System.Drawing.Color.Magenta
        Proxima.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Proxima.Name = "Proxima"
        Proxima.Size = New System.Drawing.Size(30, 30)
        Proxima.Text = "Next"
        AddHandler Proxima.Click, AddressOf Me.Proxima_Click
        '
        'Home
        '
        Me.Home.AutoSize = False
        Me.Home.BackColor = System.Drawing.Color.Transparent
        Me.Home.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Home.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Home.Image = Global.SelveTor.My.Resources.Resources._512px_Home_Icon_svg
        Me.Home.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Home.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.Home.Name = "Home"
        Me.Home.Size = New System.Drawing.Size(30, 30)
        Me.Home.Text = "home"
        '
        'Recarregar
        '
        Me.Recarregar.AutoSize = False
        Me.Recarregar.BackColor = System.Drawing.Color.Transparent
        Me.Recarregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Recarregar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Recarregar.Image = Global.SelveTor.My.Resources.Resources.reset_icon_614x460
        Me.Recarregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Recarregar.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.Recarregar.Name = "Recarregar"
        Me.Recarregar.Size = New System.Drawing.Size(30, 30)
        Me.Recarregar.Text = "Recarregar"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.SelveTor.My.Resources.Resources.help
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(34, 30)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.AutoSize = False
        Me.PrintToolStripButton.BackColor = System.Drawing.Color.Transparent
        Me.PrintToolStripButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = Global.SelveTor.My.Resources.Resources.Very_Basic_Print_icon
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(30, 30)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'FrmImportar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(893, 560)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "FrmImportar"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importar"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Back As System.Windows.Forms.ToolStripButton
    Friend WithEvents Home As System.Windows.Forms.ToolStripButton
    Friend WithEvents Recarregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
End Class
