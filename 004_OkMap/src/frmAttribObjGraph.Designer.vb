Imports System.Windows.Forms

Partial Class frmAttribObjGraph
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtObjInfo As Windows.Forms.TextBox
    Friend WithEvents cmdCancel As Windows.Forms.Button
    Friend WithEvents picImageTopLeft As Windows.Forms.PictureBox
    Friend WithEvents picImageTopRight As Windows.Forms.PictureBox
    Friend WithEvents picImageBottomLeft As Windows.Forms.PictureBox
    Friend WithEvents lblTitle As Windows.Forms.Label
    Friend WithEvents chkCenter As Windows.Forms.CheckBox
   Friend WithEvents picImageCenter As Windows.Forms.PictureBox
   Friend WithEvents picImageBottomRight As Windows.Forms.PictureBox

   'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
   'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
   'Ne la modifiez pas à l'aide de l'éditeur de code.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribObjGraph))
      Me.txtObjInfo = New System.Windows.Forms.TextBox()
      Me.lblTitle = New System.Windows.Forms.Label()
      Me.cmdCancel = New System.Windows.Forms.Button()
      Me.picImageTopLeft = New System.Windows.Forms.PictureBox()
      Me.picImageTopRight = New System.Windows.Forms.PictureBox()
      Me.picImageBottomRight = New System.Windows.Forms.PictureBox()
      Me.picImageBottomLeft = New System.Windows.Forms.PictureBox()
      Me.chkCenter = New System.Windows.Forms.CheckBox()
      Me.picImageCenter = New System.Windows.Forms.PictureBox()
      CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'txtObjInfo
      '
      resources.ApplyResources(Me.txtObjInfo, "txtObjInfo")
      Me.txtObjInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
      Me.txtObjInfo.Name = "txtObjInfo"
      Me.txtObjInfo.ReadOnly = True
      '
      'lblTitle
      '
      resources.ApplyResources(Me.lblTitle, "lblTitle")
      Me.lblTitle.Name = "lblTitle"
      '
      'cmdCancel
      '
      resources.ApplyResources(Me.cmdCancel, "cmdCancel")
      Me.cmdCancel.Image = Global.My.Resources.imgVarie.close
      Me.cmdCancel.Name = "cmdCancel"
      '
      'picImageTopLeft
      '
      Me.picImageTopLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
      resources.ApplyResources(Me.picImageTopLeft, "picImageTopLeft")
      Me.picImageTopLeft.Image = Global.My.Resources.imgVarie.attribImgTopLeft
      Me.picImageTopLeft.Name = "picImageTopLeft"
      Me.picImageTopLeft.TabStop = False
      '
      'picImageTopRight
      '
      Me.picImageTopRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
      resources.ApplyResources(Me.picImageTopRight, "picImageTopRight")
      Me.picImageTopRight.Image = Global.My.Resources.imgVarie.attribImgTopRight
      Me.picImageTopRight.Name = "picImageTopRight"
      Me.picImageTopRight.TabStop = False
      '
      'picImageBottomRight
      '
      Me.picImageBottomRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
      resources.ApplyResources(Me.picImageBottomRight, "picImageBottomRight")
      Me.picImageBottomRight.Image = Global.My.Resources.imgVarie.attribImgBottomRight
      Me.picImageBottomRight.Name = "picImageBottomRight"
      Me.picImageBottomRight.TabStop = False
      '
      'picImageBottomLeft
      '
      Me.picImageBottomLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
      resources.ApplyResources(Me.picImageBottomLeft, "picImageBottomLeft")
      Me.picImageBottomLeft.Image = Global.My.Resources.imgVarie.attribImgBottomLeft
      Me.picImageBottomLeft.Name = "picImageBottomLeft"
      Me.picImageBottomLeft.TabStop = False
      '
      'chkCenter
      '
      resources.ApplyResources(Me.chkCenter, "chkCenter")
      Me.chkCenter.BackColor = System.Drawing.SystemColors.Control
      Me.chkCenter.Name = "chkCenter"
      Me.chkCenter.UseVisualStyleBackColor = False
      '
      'picImageCenter
      '
      Me.picImageCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
      resources.ApplyResources(Me.picImageCenter, "picImageCenter")
      Me.picImageCenter.Image = Global.My.Resources.imgVarie.attribImgCenter
      Me.picImageCenter.Name = "picImageCenter"
      Me.picImageCenter.TabStop = False
      '
      'frmAttribObjGraph
      '
      resources.ApplyResources(Me, "$this")
      Me.Controls.Add(Me.chkCenter)
      Me.Controls.Add(Me.lblTitle)
      Me.Controls.Add(Me.cmdCancel)
      Me.Controls.Add(Me.txtObjInfo)
      Me.Controls.Add(Me.picImageTopLeft)
      Me.Controls.Add(Me.picImageTopRight)
      Me.Controls.Add(Me.picImageBottomRight)
      Me.Controls.Add(Me.picImageBottomLeft)
      Me.Controls.Add(Me.picImageCenter)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
      Me.KeyPreview = True
      Me.Name = "frmAttribObjGraph"
      Me.ShowInTaskbar = False
      Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
      CType(Me.picImageTopLeft, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picImageTopRight, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picImageBottomRight, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picImageBottomLeft, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picImageCenter, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub

End Class
