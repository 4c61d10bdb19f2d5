<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKeyboard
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
        Me.BtA = New C1.Win.C1Input.C1Button()
        Me.BtSpace = New C1.Win.C1Input.C1Button()
        Me.ckLock = New C1.Win.C1Input.C1CheckBox()
        Me.BtS = New C1.Win.C1Input.C1Button()
        Me.C1Button1 = New C1.Win.C1Input.C1Button()
        Me.BtF = New C1.Win.C1Input.C1Button()
        Me.BtD = New C1.Win.C1Input.C1Button()
        Me.BtK = New C1.Win.C1Input.C1Button()
        Me.BtJ = New C1.Win.C1Input.C1Button()
        Me.BtH = New C1.Win.C1Input.C1Button()
        Me.BtG = New C1.Win.C1Input.C1Button()
        Me.BtChaverDireita = New C1.Win.C1Input.C1Button()
        Me.BtCiu = New C1.Win.C1Input.C1Button()
        Me.BtCCed = New C1.Win.C1Input.C1Button()
        Me.BtL = New C1.Win.C1Input.C1Button()
        Me.BtEnter = New C1.Win.C1Input.C1Button()
        Me.BtChaverEsquerda = New C1.Win.C1Input.C1Button()
        Me.BtAcento = New C1.Win.C1Input.C1Button()
        Me.BtP = New C1.Win.C1Input.C1Button()
        Me.BtO = New C1.Win.C1Input.C1Button()
        Me.BtI = New C1.Win.C1Input.C1Button()
        Me.BtU = New C1.Win.C1Input.C1Button()
        Me.BtY = New C1.Win.C1Input.C1Button()
        Me.BtT = New C1.Win.C1Input.C1Button()
        Me.BtR = New C1.Win.C1Input.C1Button()
        Me.BtE = New C1.Win.C1Input.C1Button()
        Me.BtW = New C1.Win.C1Input.C1Button()
        Me.BtQ = New C1.Win.C1Input.C1Button()
        Me.BtIgual = New C1.Win.C1Input.C1Button()
        Me.BtTracinho = New C1.Win.C1Input.C1Button()
        Me.Bt00 = New C1.Win.C1Input.C1Button()
        Me.Bt09 = New C1.Win.C1Input.C1Button()
        Me.Bt08 = New C1.Win.C1Input.C1Button()
        Me.Bt07 = New C1.Win.C1Input.C1Button()
        Me.Bt06 = New C1.Win.C1Input.C1Button()
        Me.Bt05 = New C1.Win.C1Input.C1Button()
        Me.Bt04 = New C1.Win.C1Input.C1Button()
        Me.Bt03 = New C1.Win.C1Input.C1Button()
        Me.Bt02 = New C1.Win.C1Input.C1Button()
        Me.Bt01 = New C1.Win.C1Input.C1Button()
        Me.BtShift2 = New C1.Win.C1Input.C1Button()
        Me.BtBarraC = New C1.Win.C1Input.C1Button()
        Me.BtPontoVigola = New C1.Win.C1Input.C1Button()
        Me.BtPonto = New C1.Win.C1Input.C1Button()
        Me.BtVirgola = New C1.Win.C1Input.C1Button()
        Me.BtM = New C1.Win.C1Input.C1Button()
        Me.BtN = New C1.Win.C1Input.C1Button()
        Me.BtB = New C1.Win.C1Input.C1Button()
        Me.BtV = New C1.Win.C1Input.C1Button()
        Me.BtC = New C1.Win.C1Input.C1Button()
        Me.BtX = New C1.Win.C1Input.C1Button()
        Me.BtZ = New C1.Win.C1Input.C1Button()
        Me.BtApostrofo = New C1.Win.C1Input.C1Button()
        Me.BtShift1 = New C1.Win.C1Input.C1Button()
        Me.BtTab = New C1.Win.C1Input.C1Button()
        Me.btSair = New C1.Win.C1Input.C1Button()
        Me.BtOK = New C1.Win.C1Input.C1Button()
        Me.C1Text = New System.Windows.Forms.TextBox()
        CType(Me.BtA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtChaverDireita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtCiu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtCCed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtEnter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtChaverEsquerda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtAcento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtIgual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtTracinho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bt01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtShift2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtBarraC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtPontoVigola, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtPonto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtVirgola, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtApostrofo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtShift1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtTab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btSair, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtOK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtA
        '
        Me.BtA.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtA.Location = New System.Drawing.Point(86, 169)
        Me.BtA.Name = "BtA"
        Me.BtA.Size = New System.Drawing.Size(48, 46)
        Me.BtA.TabIndex = 30
        Me.BtA.Text = "A"
        Me.BtA.UseVisualStyleBackColor = True
        Me.BtA.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtA.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtSpace
        '
        Me.BtSpace.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSpace.Location = New System.Drawing.Point(74, 273)
        Me.BtSpace.Name = "BtSpace"
        Me.BtSpace.Size = New System.Drawing.Size(654, 46)
        Me.BtSpace.TabIndex = 56
        Me.BtSpace.Text = "space"
        Me.BtSpace.UseVisualStyleBackColor = True
        Me.BtSpace.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtSpace.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'ckLock
        '
        Me.ckLock.Appearance = System.Windows.Forms.Appearance.Button
        Me.ckLock.BackColor = System.Drawing.SystemColors.Control
        Me.ckLock.BorderColor = System.Drawing.Color.Empty
        Me.ckLock.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ckLock.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckLock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ckLock.Location = New System.Drawing.Point(4, 169)
        Me.ckLock.Name = "ckLock"
        Me.ckLock.Size = New System.Drawing.Size(78, 46)
        Me.ckLock.TabIndex = 29
        Me.ckLock.Text = "lock"
        Me.ckLock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ckLock.UseVisualStyleBackColor = True
        Me.ckLock.Value = Nothing
        Me.ckLock.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'BtS
        '
        Me.BtS.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtS.Location = New System.Drawing.Point(140, 169)
        Me.BtS.Name = "BtS"
        Me.BtS.Size = New System.Drawing.Size(48, 46)
        Me.BtS.TabIndex = 31
        Me.BtS.Text = "S"
        Me.BtS.UseVisualStyleBackColor = True
        Me.BtS.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtS.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'C1Button1
        '
        Me.C1Button1.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1Button1.Location = New System.Drawing.Point(707, 65)
        Me.C1Button1.Name = "C1Button1"
        Me.C1Button1.Size = New System.Drawing.Size(82, 46)
        Me.C1Button1.TabIndex = 14
        Me.C1Button1.Text = "bksp"
        Me.C1Button1.UseVisualStyleBackColor = True
        Me.C1Button1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Button1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtF
        '
        Me.BtF.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtF.Location = New System.Drawing.Point(248, 169)
        Me.BtF.Name = "BtF"
        Me.BtF.Size = New System.Drawing.Size(48, 46)
        Me.BtF.TabIndex = 33
        Me.BtF.Text = "F"
        Me.BtF.UseVisualStyleBackColor = True
        Me.BtF.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtD
        '
        Me.BtD.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtD.Location = New System.Drawing.Point(194, 169)
        Me.BtD.Name = "BtD"
        Me.BtD.Size = New System.Drawing.Size(48, 46)
        Me.BtD.TabIndex = 32
        Me.BtD.Text = "D"
        Me.BtD.UseVisualStyleBackColor = True
        Me.BtD.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtD.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtK
        '
        Me.BtK.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtK.Location = New System.Drawing.Point(464, 169)
        Me.BtK.Name = "BtK"
        Me.BtK.Size = New System.Drawing.Size(48, 46)
        Me.BtK.TabIndex = 37
        Me.BtK.Text = "K"
        Me.BtK.UseVisualStyleBackColor = True
        Me.BtK.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtJ
        '
        Me.BtJ.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtJ.Location = New System.Drawing.Point(410, 169)
        Me.BtJ.Name = "BtJ"
        Me.BtJ.Size = New System.Drawing.Size(48, 46)
        Me.BtJ.TabIndex = 36
        Me.BtJ.Text = "J"
        Me.BtJ.UseVisualStyleBackColor = True
        Me.BtJ.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtJ.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtH
        '
        Me.BtH.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtH.Location = New System.Drawing.Point(356, 169)
        Me.BtH.Name = "BtH"
        Me.BtH.Size = New System.Drawing.Size(48, 46)
        Me.BtH.TabIndex = 35
        Me.BtH.Text = "H"
        Me.BtH.UseVisualStyleBackColor = True
        Me.BtH.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtH.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtG
        '
        Me.BtG.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtG.Location = New System.Drawing.Point(302, 169)
        Me.BtG.Name = "BtG"
        Me.BtG.Size = New System.Drawing.Size(48, 46)
        Me.BtG.TabIndex = 34
        Me.BtG.Text = "G"
        Me.BtG.UseVisualStyleBackColor = True
        Me.BtG.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtG.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtChaverDireita
        '
        Me.BtChaverDireita.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtChaverDireita.Location = New System.Drawing.Point(680, 169)
        Me.BtChaverDireita.Name = "BtChaverDireita"
        Me.BtChaverDireita.Size = New System.Drawing.Size(48, 46)
        Me.BtChaverDireita.TabIndex = 41
        Me.BtChaverDireita.Text = "]"
        Me.BtChaverDireita.UseVisualStyleBackColor = True
        Me.BtChaverDireita.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtChaverDireita.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtCiu
        '
        Me.BtCiu.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCiu.Location = New System.Drawing.Point(626, 169)
        Me.BtCiu.Name = "BtCiu"
        Me.BtCiu.Size = New System.Drawing.Size(48, 46)
        Me.BtCiu.TabIndex = 40
        Me.BtCiu.Text = "~"
        Me.BtCiu.UseVisualStyleBackColor = True
        Me.BtCiu.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtCiu.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtCCed
        '
        Me.BtCCed.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCCed.Location = New System.Drawing.Point(572, 169)
        Me.BtCCed.Name = "BtCCed"
        Me.BtCCed.Size = New System.Drawing.Size(48, 46)
        Me.BtCCed.TabIndex = 39
        Me.BtCCed.Text = "Ç"
        Me.BtCCed.UseVisualStyleBackColor = True
        Me.BtCCed.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtCCed.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtL
        '
        Me.BtL.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtL.Location = New System.Drawing.Point(518, 169)
        Me.BtL.Name = "BtL"
        Me.BtL.Size = New System.Drawing.Size(48, 46)
        Me.BtL.TabIndex = 38
        Me.BtL.Text = "L"
        Me.BtL.UseVisualStyleBackColor = True
        Me.BtL.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtL.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtEnter
        '
        Me.BtEnter.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtEnter.Location = New System.Drawing.Point(734, 117)
        Me.BtEnter.Name = "BtEnter"
        Me.BtEnter.Size = New System.Drawing.Size(55, 150)
        Me.BtEnter.TabIndex = 28
        Me.BtEnter.Text = "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "T" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R"
        Me.BtEnter.UseVisualStyleBackColor = True
        Me.BtEnter.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtEnter.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtChaverEsquerda
        '
        Me.BtChaverEsquerda.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtChaverEsquerda.Location = New System.Drawing.Point(668, 117)
        Me.BtChaverEsquerda.Name = "BtChaverEsquerda"
        Me.BtChaverEsquerda.Size = New System.Drawing.Size(60, 46)
        Me.BtChaverEsquerda.TabIndex = 27
        Me.BtChaverEsquerda.Text = "["
        Me.BtChaverEsquerda.UseVisualStyleBackColor = True
        Me.BtChaverEsquerda.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtChaverEsquerda.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtAcento
        '
        Me.BtAcento.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtAcento.Location = New System.Drawing.Point(614, 117)
        Me.BtAcento.Name = "BtAcento"
        Me.BtAcento.Size = New System.Drawing.Size(48, 46)
        Me.BtAcento.TabIndex = 26
        Me.BtAcento.Text = "´"
        Me.BtAcento.UseVisualStyleBackColor = True
        Me.BtAcento.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtAcento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtP
        '
        Me.BtP.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtP.Location = New System.Drawing.Point(560, 117)
        Me.BtP.Name = "BtP"
        Me.BtP.Size = New System.Drawing.Size(48, 46)
        Me.BtP.TabIndex = 25
        Me.BtP.Text = "P"
        Me.BtP.UseVisualStyleBackColor = True
        Me.BtP.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtP.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtO
        '
        Me.BtO.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtO.Location = New System.Drawing.Point(506, 117)
        Me.BtO.Name = "BtO"
        Me.BtO.Size = New System.Drawing.Size(48, 46)
        Me.BtO.TabIndex = 24
        Me.BtO.Text = "O"
        Me.BtO.UseVisualStyleBackColor = True
        Me.BtO.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtO.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtI
        '
        Me.BtI.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtI.Location = New System.Drawing.Point(452, 117)
        Me.BtI.Name = "BtI"
        Me.BtI.Size = New System.Drawing.Size(48, 46)
        Me.BtI.TabIndex = 23
        Me.BtI.Text = "I"
        Me.BtI.UseVisualStyleBackColor = True
        Me.BtI.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtI.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtU
        '
        Me.BtU.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtU.Location = New System.Drawing.Point(398, 117)
        Me.BtU.Name = "BtU"
        Me.BtU.Size = New System.Drawing.Size(48, 46)
        Me.BtU.TabIndex = 22
        Me.BtU.Text = "U"
        Me.BtU.UseVisualStyleBackColor = True
        Me.BtU.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtU.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtY
        '
        Me.BtY.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtY.Location = New System.Drawing.Point(344, 117)
        Me.BtY.Name = "BtY"
        Me.BtY.Size = New System.Drawing.Size(48, 46)
        Me.BtY.TabIndex = 21
        Me.BtY.Text = "Y"
        Me.BtY.UseVisualStyleBackColor = True
        Me.BtY.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtY.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtT
        '
        Me.BtT.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtT.Location = New System.Drawing.Point(290, 117)
        Me.BtT.Name = "BtT"
        Me.BtT.Size = New System.Drawing.Size(48, 46)
        Me.BtT.TabIndex = 20
        Me.BtT.Text = "T"
        Me.BtT.UseVisualStyleBackColor = True
        Me.BtT.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtT.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtR
        '
        Me.BtR.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtR.Location = New System.Drawing.Point(236, 117)
        Me.BtR.Name = "BtR"
        Me.BtR.Size = New System.Drawing.Size(48, 46)
        Me.BtR.TabIndex = 19
        Me.BtR.Text = "R"
        Me.BtR.UseVisualStyleBackColor = True
        Me.BtR.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtR.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtE
        '
        Me.BtE.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtE.Location = New System.Drawing.Point(182, 117)
        Me.BtE.Name = "BtE"
        Me.BtE.Size = New System.Drawing.Size(48, 46)
        Me.BtE.TabIndex = 18
        Me.BtE.Text = "E"
        Me.BtE.UseVisualStyleBackColor = True
        Me.BtE.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtE.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtW
        '
        Me.BtW.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtW.Location = New System.Drawing.Point(128, 117)
        Me.BtW.Name = "BtW"
        Me.BtW.Size = New System.Drawing.Size(48, 46)
        Me.BtW.TabIndex = 17
        Me.BtW.Text = "W"
        Me.BtW.UseVisualStyleBackColor = True
        Me.BtW.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtW.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtQ
        '
        Me.BtQ.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtQ.Location = New System.Drawing.Point(74, 117)
        Me.BtQ.Name = "BtQ"
        Me.BtQ.Size = New System.Drawing.Size(48, 46)
        Me.BtQ.TabIndex = 16
        Me.BtQ.Text = "Q"
        Me.BtQ.UseVisualStyleBackColor = True
        Me.BtQ.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtQ.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtIgual
        '
        Me.BtIgual.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtIgual.Location = New System.Drawing.Point(653, 65)
        Me.BtIgual.Name = "BtIgual"
        Me.BtIgual.Size = New System.Drawing.Size(48, 46)
        Me.BtIgual.TabIndex = 13
        Me.BtIgual.Text = "="
        Me.BtIgual.UseVisualStyleBackColor = True
        Me.BtIgual.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtIgual.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtTracinho
        '
        Me.BtTracinho.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTracinho.Location = New System.Drawing.Point(599, 65)
        Me.BtTracinho.Name = "BtTracinho"
        Me.BtTracinho.Size = New System.Drawing.Size(48, 46)
        Me.BtTracinho.TabIndex = 12
        Me.BtTracinho.Text = "-"
        Me.BtTracinho.UseVisualStyleBackColor = True
        Me.BtTracinho.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtTracinho.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt00
        '
        Me.Bt00.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt00.Location = New System.Drawing.Point(545, 65)
        Me.Bt00.Name = "Bt00"
        Me.Bt00.Size = New System.Drawing.Size(48, 46)
        Me.Bt00.TabIndex = 11
        Me.Bt00.Text = "0"
        Me.Bt00.UseVisualStyleBackColor = True
        Me.Bt00.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt00.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt09
        '
        Me.Bt09.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt09.Location = New System.Drawing.Point(491, 65)
        Me.Bt09.Name = "Bt09"
        Me.Bt09.Size = New System.Drawing.Size(48, 46)
        Me.Bt09.TabIndex = 10
        Me.Bt09.Text = "9"
        Me.Bt09.UseVisualStyleBackColor = True
        Me.Bt09.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt09.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt08
        '
        Me.Bt08.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt08.Location = New System.Drawing.Point(437, 65)
        Me.Bt08.Name = "Bt08"
        Me.Bt08.Size = New System.Drawing.Size(48, 46)
        Me.Bt08.TabIndex = 9
        Me.Bt08.Text = "8"
        Me.Bt08.UseVisualStyleBackColor = True
        Me.Bt08.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt08.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt07
        '
        Me.Bt07.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt07.Location = New System.Drawing.Point(383, 65)
        Me.Bt07.Name = "Bt07"
        Me.Bt07.Size = New System.Drawing.Size(48, 46)
        Me.Bt07.TabIndex = 8
        Me.Bt07.Text = "7"
        Me.Bt07.UseVisualStyleBackColor = True
        Me.Bt07.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt07.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt06
        '
        Me.Bt06.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt06.Location = New System.Drawing.Point(329, 65)
        Me.Bt06.Name = "Bt06"
        Me.Bt06.Size = New System.Drawing.Size(48, 46)
        Me.Bt06.TabIndex = 7
        Me.Bt06.Text = "6"
        Me.Bt06.UseVisualStyleBackColor = True
        Me.Bt06.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt06.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt05
        '
        Me.Bt05.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt05.Location = New System.Drawing.Point(275, 65)
        Me.Bt05.Name = "Bt05"
        Me.Bt05.Size = New System.Drawing.Size(48, 46)
        Me.Bt05.TabIndex = 6
        Me.Bt05.Text = "5"
        Me.Bt05.UseVisualStyleBackColor = True
        Me.Bt05.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt05.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt04
        '
        Me.Bt04.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt04.Location = New System.Drawing.Point(221, 65)
        Me.Bt04.Name = "Bt04"
        Me.Bt04.Size = New System.Drawing.Size(48, 46)
        Me.Bt04.TabIndex = 5
        Me.Bt04.Text = "4"
        Me.Bt04.UseVisualStyleBackColor = True
        Me.Bt04.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt04.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt03
        '
        Me.Bt03.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt03.Location = New System.Drawing.Point(167, 65)
        Me.Bt03.Name = "Bt03"
        Me.Bt03.Size = New System.Drawing.Size(48, 46)
        Me.Bt03.TabIndex = 4
        Me.Bt03.Text = "3"
        Me.Bt03.UseVisualStyleBackColor = True
        Me.Bt03.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt03.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt02
        '
        Me.Bt02.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt02.Location = New System.Drawing.Point(113, 65)
        Me.Bt02.Name = "Bt02"
        Me.Bt02.Size = New System.Drawing.Size(48, 46)
        Me.Bt02.TabIndex = 3
        Me.Bt02.Text = "2"
        Me.Bt02.UseVisualStyleBackColor = True
        Me.Bt02.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt02.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Bt01
        '
        Me.Bt01.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt01.Location = New System.Drawing.Point(59, 65)
        Me.Bt01.Name = "Bt01"
        Me.Bt01.Size = New System.Drawing.Size(48, 46)
        Me.Bt01.TabIndex = 2
        Me.Bt01.Text = "1"
        Me.Bt01.UseVisualStyleBackColor = True
        Me.Bt01.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.Bt01.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtShift2
        '
        Me.BtShift2.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtShift2.Location = New System.Drawing.Point(644, 221)
        Me.BtShift2.Name = "BtShift2"
        Me.BtShift2.Size = New System.Drawing.Size(84, 46)
        Me.BtShift2.TabIndex = 54
        Me.BtShift2.Text = "shift"
        Me.BtShift2.UseVisualStyleBackColor = True
        Me.BtShift2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtShift2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtBarraC
        '
        Me.BtBarraC.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtBarraC.Location = New System.Drawing.Point(50, 221)
        Me.BtBarraC.Name = "BtBarraC"
        Me.BtBarraC.Size = New System.Drawing.Size(48, 46)
        Me.BtBarraC.TabIndex = 43
        Me.BtBarraC.Text = "\"
        Me.BtBarraC.UseVisualStyleBackColor = True
        Me.BtBarraC.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtBarraC.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtPontoVigola
        '
        Me.BtPontoVigola.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtPontoVigola.Location = New System.Drawing.Point(590, 221)
        Me.BtPontoVigola.Name = "BtPontoVigola"
        Me.BtPontoVigola.Size = New System.Drawing.Size(48, 46)
        Me.BtPontoVigola.TabIndex = 53
        Me.BtPontoVigola.Text = "-"
        Me.BtPontoVigola.UseVisualStyleBackColor = True
        Me.BtPontoVigola.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtPontoVigola.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtPonto
        '
        Me.BtPonto.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtPonto.Location = New System.Drawing.Point(536, 221)
        Me.BtPonto.Name = "BtPonto"
        Me.BtPonto.Size = New System.Drawing.Size(48, 46)
        Me.BtPonto.TabIndex = 52
        Me.BtPonto.Text = "."
        Me.BtPonto.UseVisualStyleBackColor = True
        Me.BtPonto.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtPonto.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtVirgola
        '
        Me.BtVirgola.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtVirgola.Location = New System.Drawing.Point(482, 221)
        Me.BtVirgola.Name = "BtVirgola"
        Me.BtVirgola.Size = New System.Drawing.Size(48, 46)
        Me.BtVirgola.TabIndex = 51
        Me.BtVirgola.Text = ","
        Me.BtVirgola.UseVisualStyleBackColor = True
        Me.BtVirgola.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtVirgola.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtM
        '
        Me.BtM.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtM.Location = New System.Drawing.Point(428, 221)
        Me.BtM.Name = "BtM"
        Me.BtM.Size = New System.Drawing.Size(48, 46)
        Me.BtM.TabIndex = 50
        Me.BtM.Text = "M"
        Me.BtM.UseVisualStyleBackColor = True
        Me.BtM.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtM.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtN
        '
        Me.BtN.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtN.Location = New System.Drawing.Point(374, 221)
        Me.BtN.Name = "BtN"
        Me.BtN.Size = New System.Drawing.Size(48, 46)
        Me.BtN.TabIndex = 49
        Me.BtN.Text = "N"
        Me.BtN.UseVisualStyleBackColor = True
        Me.BtN.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtN.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtB
        '
        Me.BtB.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtB.Location = New System.Drawing.Point(320, 221)
        Me.BtB.Name = "BtB"
        Me.BtB.Size = New System.Drawing.Size(48, 46)
        Me.BtB.TabIndex = 48
        Me.BtB.Text = "B"
        Me.BtB.UseVisualStyleBackColor = True
        Me.BtB.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtB.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtV
        '
        Me.BtV.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtV.Location = New System.Drawing.Point(266, 221)
        Me.BtV.Name = "BtV"
        Me.BtV.Size = New System.Drawing.Size(48, 46)
        Me.BtV.TabIndex = 47
        Me.BtV.Text = "V"
        Me.BtV.UseVisualStyleBackColor = True
        Me.BtV.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtV.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtC
        '
        Me.BtC.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtC.Location = New System.Drawing.Point(212, 221)
        Me.BtC.Name = "BtC"
        Me.BtC.Size = New System.Drawing.Size(48, 46)
        Me.BtC.TabIndex = 46
        Me.BtC.Text = "C"
        Me.BtC.UseVisualStyleBackColor = True
        Me.BtC.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtC.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtX
        '
        Me.BtX.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtX.Location = New System.Drawing.Point(158, 221)
        Me.BtX.Name = "BtX"
        Me.BtX.Size = New System.Drawing.Size(48, 46)
        Me.BtX.TabIndex = 45
        Me.BtX.Text = "X"
        Me.BtX.UseVisualStyleBackColor = True
        Me.BtX.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtX.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtZ
        '
        Me.BtZ.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtZ.Location = New System.Drawing.Point(104, 221)
        Me.BtZ.Name = "BtZ"
        Me.BtZ.Size = New System.Drawing.Size(48, 46)
        Me.BtZ.TabIndex = 44
        Me.BtZ.Text = "Z"
        Me.BtZ.UseVisualStyleBackColor = True
        Me.BtZ.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtZ.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtApostrofo
        '
        Me.BtApostrofo.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtApostrofo.Location = New System.Drawing.Point(4, 65)
        Me.BtApostrofo.Name = "BtApostrofo"
        Me.BtApostrofo.Size = New System.Drawing.Size(48, 46)
        Me.BtApostrofo.TabIndex = 1
        Me.BtApostrofo.Text = "'"
        Me.BtApostrofo.UseVisualStyleBackColor = True
        Me.BtApostrofo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtApostrofo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtShift1
        '
        Me.BtShift1.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtShift1.Location = New System.Drawing.Point(4, 221)
        Me.BtShift1.Name = "BtShift1"
        Me.BtShift1.Size = New System.Drawing.Size(40, 46)
        Me.BtShift1.TabIndex = 42
        Me.BtShift1.UseVisualStyleBackColor = True
        Me.BtShift1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtShift1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtTab
        '
        Me.BtTab.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTab.Location = New System.Drawing.Point(4, 117)
        Me.BtTab.Name = "BtTab"
        Me.BtTab.Size = New System.Drawing.Size(64, 46)
        Me.BtTab.TabIndex = 15
        Me.BtTab.Text = "tab"
        Me.BtTab.UseVisualStyleBackColor = True
        Me.BtTab.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtTab.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'btSair
        '
        Me.btSair.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSair.Location = New System.Drawing.Point(4, 273)
        Me.btSair.Name = "btSair"
        Me.btSair.Size = New System.Drawing.Size(64, 46)
        Me.btSair.TabIndex = 55
        Me.btSair.Text = "<<"
        Me.btSair.UseVisualStyleBackColor = True
        Me.btSair.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.btSair.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtOK
        '
        Me.BtOK.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOK.Location = New System.Drawing.Point(734, 273)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(55, 46)
        Me.BtOK.TabIndex = 57
        Me.BtOK.Text = ">>"
        Me.BtOK.UseVisualStyleBackColor = True
        Me.BtOK.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.BtOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'C1Text
        '
        Me.C1Text.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1Text.Location = New System.Drawing.Point(3, 1)
        Me.C1Text.Multiline = True
        Me.C1Text.Name = "C1Text"
        Me.C1Text.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.C1Text.Size = New System.Drawing.Size(786, 58)
        Me.C1Text.TabIndex = 0
        '
        'FrmKeyboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckLock)
        Me.Controls.Add(Me.C1Text)
        Me.Controls.Add(Me.BtOK)
        Me.Controls.Add(Me.btSair)
        Me.Controls.Add(Me.BtTab)
        Me.Controls.Add(Me.BtShift1)
        Me.Controls.Add(Me.BtApostrofo)
        Me.Controls.Add(Me.BtShift2)
        Me.Controls.Add(Me.BtBarraC)
        Me.Controls.Add(Me.BtPontoVigola)
        Me.Controls.Add(Me.BtPonto)
        Me.Controls.Add(Me.BtVirgola)
        Me.Controls.Add(Me.BtM)
        Me.Controls.Add(Me.BtN)
        Me.Controls.Add(Me.BtB)
        Me.Controls.Add(Me.BtV)
        Me.Controls.Add(Me.BtC)
        Me.Controls.Add(Me.BtX)
        Me.Controls.Add(Me.BtZ)
        Me.Controls.Add(Me.BtIgual)
        Me.Controls.Add(Me.BtTracinho)
        Me.Controls.Add(Me.Bt00)
        Me.Controls.Add(Me.Bt09)
        Me.Controls.Add(Me.Bt08)
        Me.Controls.Add(Me.Bt07)
        Me.Controls.Add(Me.Bt06)
        Me.Controls.Add(Me.Bt05)
        Me.Controls.Add(Me.Bt04)
        Me.Controls.Add(Me.Bt03)
        Me.Controls.Add(Me.Bt02)
        Me.Controls.Add(Me.Bt01)
        Me.Controls.Add(Me.BtChaverEsquerda)
        Me.Controls.Add(Me.BtAcento)
        Me.Controls.Add(Me.BtP)
        Me.Controls.Add(Me.BtO)
        Me.Controls.Add(Me.BtI)
        Me.Controls.Add(Me.BtU)
        Me.Controls.Add(Me.BtY)
        Me.Controls.Add(Me.BtT)
        Me.Controls.Add(Me.BtR)
        Me.Controls.Add(Me.BtE)
        Me.Controls.Add(Me.BtW)
        Me.Controls.Add(Me.BtQ)
        Me.Controls.Add(Me.BtEnter)
        Me.Controls.Add(Me.BtChaverDireita)
        Me.Controls.Add(Me.BtCiu)
        Me.Controls.Add(Me.BtCCed)
        Me.Controls.Add(Me.BtL)
        Me.Controls.Add(Me.BtK)
        Me.Controls.Add(Me.BtJ)
        Me.Controls.Add(Me.BtH)
        Me.Controls.Add(Me.BtG)
        Me.Controls.Add(Me.BtF)
        Me.Controls.Add(Me.BtD)
        Me.Controls.Add(Me.C1Button1)
        Me.Controls.Add(Me.BtS)
        Me.Controls.Add(Me.BtSpace)
        Me.Controls.Add(Me.BtA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmKeyboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teclado Virtual"
        CType(Me.BtA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtSpace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtChaverDireita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtCiu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtCCed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtEnter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtChaverEsquerda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtAcento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtIgual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtTracinho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bt01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtShift2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtBarraC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtPontoVigola, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtPonto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtVirgola, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtApostrofo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtShift1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtTab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btSair, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtOK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtA As C1.Win.C1Input.C1Button
    Friend WithEvents BtSpace As C1.Win.C1Input.C1Button
    Friend WithEvents ckLock As C1.Win.C1Input.C1CheckBox
    Friend WithEvents BtS As C1.Win.C1Input.C1Button
    Friend WithEvents C1Button1 As C1.Win.C1Input.C1Button
    Friend WithEvents BtF As C1.Win.C1Input.C1Button
    Friend WithEvents BtD As C1.Win.C1Input.C1Button
    Friend WithEvents BtK As C1.Win.C1Input.C1Button
    Friend WithEvents BtJ As C1.Win.C1Input.C1Button
    Friend WithEvents BtH As C1.Win.C1Input.C1Button
    Friend WithEvents BtG As C1.Win.C1Input.C1Button
    Friend WithEvents BtChaverDireita As C1.Win.C1Input.C1Button
    Friend WithEvents BtCiu As C1.Win.C1Input.C1Button
    Friend WithEvents BtCCed As C1.Win.C1Input.C1Button
    Friend WithEvents BtL As C1.Win.C1Input.C1Button
    Friend WithEvents BtEnter As C1.Win.C1Input.C1Button
    Friend WithEvents BtChaverEsquerda As C1.Win.C1Input.C1Button
    Friend WithEvents BtAcento As C1.Win.C1Input.C1Button
    Friend WithEvents BtP As C1.Win.C1Input.C1Button
    Friend WithEvents BtO As C1.Win.C1Input.C1Button
    Friend WithEvents BtI As C1.Win.C1Input.C1Button
    Friend WithEvents BtU As C1.Win.C1Input.C1Button
    Friend WithEvents BtY As C1.Win.C1Input.C1Button
    Friend WithEvents BtT As C1.Win.C1Input.C1Button
    Friend WithEvents BtR As C1.Win.C1Input.C1Button
    Friend WithEvents BtE As C1.Win.C1Input.C1Button
    Friend WithEvents BtW As C1.Win.C1Input.C1Button
    Friend WithEvents BtQ As C1.Win.C1Input.C1Button
    Friend WithEvents BtIgual As C1.Win.C1Input.C1Button
    Friend WithEvents BtTracinho As C1.Win.C1Input.C1Button
    Friend WithEvents Bt00 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt09 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt08 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt07 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt06 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt05 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt04 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt03 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt02 As C1.Win.C1Input.C1Button
    Friend WithEvents Bt01 As C1.Win.C1Input.C1Button
    Friend WithEvents BtShift2 As C1.Win.C1Input.C1Button
    Friend WithEvents BtBarraC As C1.Win.C1Input.C1Button
    Friend WithEvents BtPontoVigola As C1.Win.C1Input.C1Button
    Friend WithEvents BtPonto As C1.Win.C1Input.C1Button
    Friend WithEvents BtVirgola As C1.Win.C1Input.C1Button
    Friend WithEvents BtM As C1.Win.C1Input.C1Button
    Friend WithEvents BtN As C1.Win.C1Input.C1Button
    Friend WithEvents BtB As C1.Win.C1Input.C1Button
    Friend WithEvents BtV As C1.Win.C1Input.C1Button
    Friend WithEvents BtC As C1.Win.C1Input.C1Button
    Friend WithEvents BtX As C1.Win.C1Input.C1Button
    Friend WithEvents BtZ As C1.Win.C1Input.C1Button
    Friend WithEvents BtApostrofo As C1.Win.C1Input.C1Button
    Friend WithEvents BtShift1 As C1.Win.C1Input.C1Button
    Friend WithEvents BtTab As C1.Win.C1Input.C1Button
    Friend WithEvents btSair As C1.Win.C1Input.C1Button
    Friend WithEvents BtOK As C1.Win.C1Input.C1Button
    Friend WithEvents C1Text As System.Windows.Forms.TextBox

End Class
