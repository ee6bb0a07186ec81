<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "言葉確認"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(16, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "表面積：立体のすべての面の面積の和" & vbCrLf &
            "体積：立体が空間をしめる大きさ" & vbCrLf &
            "底面：角柱・円柱では平行な上下の2つの面，円錐では頂点に向かい合う面" & vbCrLf &
            "側面：底面以外のまわりの面" & vbCrLf &
            "角柱：底面が多角形の柱(三角柱は底面が三角形，六角柱は底面が六角形)" & vbCrLf &
            "円柱：底面が円の柱" & vbCrLf &
            "円錐：円の底面と1つの頂点を側面でつないだ立体" & vbCrLf &
            "円錐台：円錐を底面に平行な平面で切り，頂点の側を取りのぞいた立体" & vbCrLf &
            "球：中心から同じ距離にある点の全体でできた立体" & vbCrLf &
            "立方体：6つの面がすべて合同な正方形の立体" & vbCrLf &
            "直方体：6つの面がすべて長方形(または正方形)の立体" & vbCrLf &
            "回転体：平面図形を1つの直線のまわりに1回転させてできる立体" & vbCrLf &
            "回転の軸(直線ℓ)：回転体をつくるとき，図形を回転させる直線" & vbCrLf &
            "母線：円柱・円錐の側面をえがく線分(円錐では頂点と底面の円周を結ぶ)" & vbCrLf &
            "点対称：ある点のまわりに180°回転させるともとの図形に重なること" & vbCrLf &
            "π：円周率。円周÷直径の値で，3.14…"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label14)
        Me.Name = "Form2"
        Me.Text = "Form2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label14 As Label
    Friend WithEvents Label1 As Label
End Class
