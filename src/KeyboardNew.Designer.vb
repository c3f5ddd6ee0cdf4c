<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class KeyboardNew
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnK1 = New System.Windows.Forms.Button()
        Me.btnK2 = New System.Windows.Forms.Button()
        Me.btnK3 = New System.Windows.Forms.Button()
        Me.btnK4 = New System.Windows.Forms.Button()
        Me.btnK5 = New System.Windows.Forms.Button()
        Me.btnK6 = New System.Windows.Forms.Button()
        Me.btnK7 = New System.Windows.Forms.Button()
        Me.btnK8 = New System.Windows.Forms.Button()
        Me.btnK9 = New System.Windows.Forms.Button()
        Me.btnK0 = New System.Windows.Forms.Button()
        Me.btnKQ = New System.Windows.Forms.Button()
        Me.btnKW = New System.Windows.Forms.Button()
        Me.btnKE = New System.Windows.Forms.Button()
        Me.btnKR = New System.Windows.Forms.Button()
        Me.btnKT = New System.Windows.Forms.Button()
        Me.btnKY = New System.Windows.Forms.Button()
        Me.btnKU = New System.Windows.Forms.Button()
        Me.btnKI = New System.Windows.Forms.Button()
        Me.btnKO = New System.Windows.Forms.Button()
        Me.btnKP = New System.Windows.Forms.Button()
        Me.btnKA = New System.Windows.Forms.Button()
        Me.btnKS = New System.Windows.Forms.Button()
        Me.btnKD = New System.Windows.Forms.Button()
        Me.btnKF = New System.Windows.Forms.Button()
        Me.btnKG = New System.Windows.Forms.Button()
        Me.btnKH = New System.Windows.Forms.Button()
        Me.btnKJ = New System.Windows.Forms.Button()
        Me.btnKK = New System.Windows.Forms.Button()
        Me.btnKL = New System.Windows.Forms.Button()
        Me.btnKGuion = New System.Windows.Forms.Button()
        Me.btnKZ = New System.Windows.Forms.Button()
        Me.btnKX = New System.Windows.Forms.Button()
        Me.btnKC = New System.Windows.Forms.Button()
        Me.btnKV = New System.Windows.Forms.Button()
        Me.btnKB = New System.Windows.Forms.Button()
        Me.btnKN = New System.Windows.Forms.Button()
        Me.btnKM = New System.Windows.Forms.Button()
        Me.btnKPunto = New System.Windows.Forms.Button()
        Me.btnKComa = New System.Windows.Forms.Button()
        Me.btnKArroba = New System.Windows.Forms.Button()
        Me.btnEspacio = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnK1
        '
        Me.btnK1.Location = New System.Drawing.Point(5, 5)
        Me.btnK1.Size = New System.Drawing.Size(60, 40)
        Me.btnK1.Text = "1"
        Me.btnK1.UseVisualStyleBackColor = True
        Me.btnK1.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK1.Tag = "1"
        Me.btnK1.TabStop = False
        Me.btnK1.Name = "btnK1"
        Me.btnK1.TabIndex = 0
        '
        'btnK2
        '
        Me.btnK2.Location = New System.Drawing.Point(68, 5)
        Me.btnK2.Size = New System.Drawing.Size(60, 40)
        Me.btnK2.Text = "2"
        Me.btnK2.UseVisualStyleBackColor = True
        Me.btnK2.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK2.Tag = "2"
        Me.btnK2.TabStop = False
        Me.btnK2.Name = "btnK2"
        Me.btnK2.TabIndex = 1
        '
        'btnK3
        '
        Me.btnK3.Location = New System.Drawing.Point(131, 5)
        Me.btnK3.Size = New System.Drawing.Size(60, 40)
        Me.btnK3.Text = "3"
        Me.btnK3.UseVisualStyleBackColor = True
        Me.btnK3.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK3.Tag = "3"
        Me.btnK3.TabStop = False
        Me.btnK3.Name = "btnK3"
        Me.btnK3.TabIndex = 2
        '
        'btnK4
        '
        Me.btnK4.Location = New System.Drawing.Point(194, 5)
        Me.btnK4.Size = New System.Drawing.Size(60, 40)
        Me.btnK4.Text = "4"
        Me.btnK4.UseVisualStyleBackColor = True
        Me.btnK4.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK4.Tag = "4"
        Me.btnK4.TabStop = False
        Me.btnK4.Name = "btnK4"
        Me.btnK4.TabIndex = 3
        '
        'btnK5
        '
        Me.btnK5.Location = New System.Drawing.Point(257, 5)
        Me.btnK5.Size = New System.Drawing.Size(60, 40)
        Me.btnK5.Text = "5"
        Me.btnK5.UseVisualStyleBackColor = True
        Me.btnK5.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK5.Tag = "5"
        Me.btnK5.TabStop = False
        Me.btnK5.Name = "btnK5"
        Me.btnK5.TabIndex = 4
        '
        'btnK6
        '
        Me.btnK6.Location = New System.Drawing.Point(320, 5)
        Me.btnK6.Size = New System.Drawing.Size(60, 40)
        Me.btnK6.Text = "6"
        Me.btnK6.UseVisualStyleBackColor = True
        Me.btnK6.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK6.Tag = "6"
        Me.btnK6.TabStop = False
        Me.btnK6.Name = "btnK6"
        Me.btnK6.TabIndex = 5
        '
        'btnK7
        '
        Me.btnK7.Location = New System.Drawing.Point(383, 5)
        Me.btnK7.Size = New System.Drawing.Size(60, 40)
        Me.btnK7.Text = "7"
        Me.btnK7.UseVisualStyleBackColor = True
        Me.btnK7.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK7.Tag = "7"
        Me.btnK7.TabStop = False
        Me.btnK7.Name = "btnK7"
        Me.btnK7.TabIndex = 6
        '
        'btnK8
        '
        Me.btnK8.Location = New System.Drawing.Point(446, 5)
        Me.btnK8.Size = New System.Drawing.Size(60, 40)
        Me.btnK8.Text = "8"
        Me.btnK8.UseVisualStyleBackColor = True
        Me.btnK8.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK8.Tag = "8"
        Me.btnK8.TabStop = False
        Me.btnK8.Name = "btnK8"
        Me.btnK8.TabIndex = 7
        '
        'btnK9
        '
        Me.btnK9.Location = New System.Drawing.Point(509, 5)
        Me.btnK9.Size = New System.Drawing.Size(60, 40)
        Me.btnK9.Text = "9"
        Me.btnK9.UseVisualStyleBackColor = True
        Me.btnK9.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK9.Tag = "9"
        Me.btnK9.TabStop = False
        Me.btnK9.Name = "btnK9"
        Me.btnK9.TabIndex = 8
        '
        'btnK0
        '
        Me.btnK0.Location = New System.Drawing.Point(572, 5)
        Me.btnK0.Size = New System.Drawing.Size(60, 40)
        Me.btnK0.Text = "0"
        Me.btnK0.UseVisualStyleBackColor = True
        Me.btnK0.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK0.Tag = "0"
        Me.btnK0.TabStop = False
        Me.btnK0.Name = "btnK0"
        Me.btnK0.TabIndex = 9
        '
        'btnKQ
        '
        Me.btnKQ.Location = New System.Drawing.Point(5, 49)
        Me.btnKQ.Size = New System.Drawing.Size(60, 40)
        Me.btnKQ.Text = "Q"
        Me.btnKQ.UseVisualStyleBackColor = True
        Me.btnKQ.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKQ.Tag = "Q"
        Me.btnKQ.TabStop = False
        Me.btnKQ.Name = "btnKQ"
        Me.btnKQ.TabIndex = 10
        '
        'btnKW
        '
        Me.btnKW.Location = New System.Drawing.Point(68, 49)
        Me.btnKW.Size = New System.Drawing.Size(60, 40)
        Me.btnKW.Text = "W"
        Me.btnKW.UseVisualStyleBackColor = True
        Me.btnKW.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKW.Tag = "W"
        Me.btnKW.TabStop = False
        Me.btnKW.Name = "btnKW"
        Me.btnKW.TabIndex = 11
        '
        'btnKE
        '
        Me.btnKE.Location = New System.Drawing.Point(131, 49)
        Me.btnKE.Size = New System.Drawing.Size(60, 40)
        Me.btnKE.Text = "E"
        Me.btnKE.UseVisualStyleBackColor = True
        Me.btnKE.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKE.Tag = "E"
        Me.btnKE.TabStop = False
        Me.btnKE.Name = "btnKE"
        Me.btnKE.TabIndex = 12
        '
        'btnKR
        '
        Me.btnKR.Location = New System.Drawing.Point(194, 49)
        Me.btnKR.Size = New System.Drawing.Size(60, 40)
        Me.btnKR.Text = "R"
        Me.btnKR.UseVisualStyleBackColor = True
        Me.btnKR.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKR.Tag = "R"
        Me.btnKR.TabStop = False
        Me.btnKR.Name = "btnKR"
        Me.btnKR.TabIndex = 13
        '
        'btnKT
        '
        Me.btnKT.Location = New System.Drawing.Point(257, 49)
        Me.btnKT.Size = New System.Drawing.Size(60, 40)
        Me.btnKT.Text = "T"
        Me.btnKT.UseVisualStyleBackColor = True
        Me.btnKT.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKT.Tag = "T"
        Me.btnKT.TabStop = False
        Me.btnKT.Name = "btnKT"
        Me.btnKT.TabIndex = 14
        '
        'btnKY
        '
        Me.btnKY.Location = New System.Drawing.Point(320, 49)
        Me.btnKY.Size = New System.Drawing.Size(60, 40)
        Me.btnKY.Text = "Y"
        Me.btnKY.UseVisualStyleBackColor = True
        Me.btnKY.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKY.Tag = "Y"
        Me.btnKY.TabStop = False
        Me.btnKY.Name = "btnKY"
        Me.btnKY.TabIndex = 15
        '
        'btnKU
        '
        Me.btnKU.Location = New System.Drawing.Point(383, 49)
        Me.btnKU.Size = New System.Drawing.Size(60, 40)
        Me.btnKU.Text = "U"
        Me.btnKU.UseVisualStyleBackColor = True
        Me.btnKU.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKU.Tag = "U"
        Me.btnKU.TabStop = False
        Me.btnKU.Name = "btnKU"
        Me.btnKU.TabIndex = 16
        '
        'btnKI
        '
        Me.btnKI.Location = New System.Drawing.Point(446, 49)
        Me.btnKI.Size = New System.Drawing.Size(60, 40)
        Me.btnKI.Text = "I"
        Me.btnKI.UseVisualStyleBackColor = True
        Me.btnKI.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKI.Tag = "I"
        Me.btnKI.TabStop = False
        Me.btnKI.Name = "btnKI"
        Me.btnKI.TabIndex = 17
        '
        'btnKO
        '
        Me.btnKO.Location = New System.Drawing.Point(509, 49)
        Me.btnKO.Size = New System.Drawing.Size(60, 40)
        Me.btnKO.Text = "O"
        Me.btnKO.UseVisualStyleBackColor = True
        Me.btnKO.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKO.Tag = "O"
        Me.btnKO.TabStop = False
        Me.btnKO.Name = "btnKO"
        Me.btnKO.TabIndex = 18
        '
        'btnKP
        '
        Me.btnKP.Location = New System.Drawing.Point(572, 49)
        Me.btnKP.Size = New System.Drawing.Size(60, 40)
        Me.btnKP.Text = "P"
        Me.btnKP.UseVisualStyleBackColor = True
        Me.btnKP.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKP.Tag = "P"
        Me.btnKP.TabStop = False
        Me.btnKP.Name = "btnKP"
        Me.btnKP.TabIndex = 19
        '
        'btnKA
        '
        Me.btnKA.Location = New System.Drawing.Point(5, 93)
        Me.btnKA.Size = New System.Drawing.Size(60, 40)
        Me.btnKA.Text = "A"
        Me.btnKA.UseVisualStyleBackColor = True
        Me.btnKA.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKA.Tag = "A"
        Me.btnKA.TabStop = False
        Me.btnKA.Name = "btnKA"
        Me.btnKA.TabIndex = 20
        '
        'btnKS
        '
        Me.btnKS.Location = New System.Drawing.Point(68, 93)
        Me.btnKS.Size = New System.Drawing.Size(60, 40)
        Me.btnKS.Text = "S"
        Me.btnKS.UseVisualStyleBackColor = True
        Me.btnKS.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKS.Tag = "S"
        Me.btnKS.TabStop = False
        Me.btnKS.Name = "btnKS"
        Me.btnKS.TabIndex = 21
        '
        'btnKD
        '
        Me.btnKD.Location = New System.Drawing.Point(131, 93)
        Me.btnKD.Size = New System.Drawing.Size(60, 40)
        Me.btnKD.Text = "D"
        Me.btnKD.UseVisualStyleBackColor = True
        Me.btnKD.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKD.Tag = "D"
        Me.btnKD.TabStop = False
        Me.btnKD.Name = "btnKD"
        Me.btnKD.TabIndex = 22
        '
        'btnKF
        '
        Me.btnKF.Location = New System.Drawing.Point(194, 93)
        Me.btnKF.Size = New System.Drawing.Size(60, 40)
        Me.btnKF.Text = "F"
        Me.btnKF.UseVisualStyleBackColor = True
        Me.btnKF.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKF.Tag = "F"
        Me.btnKF.TabStop = False
        Me.btnKF.Name = "btnKF"
        Me.btnKF.TabIndex = 23
        '
        'btnKG
        '
        Me.btnKG.Location = New System.Drawing.Point(257, 93)
        Me.btnKG.Size = New System.Drawing.Size(60, 40)
        Me.btnKG.Text = "G"
        Me.btnKG.UseVisualStyleBackColor = True
        Me.btnKG.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKG.Tag = "G"
        Me.btnKG.TabStop = False
        Me.btnKG.Name = "btnKG"
        Me.btnKG.TabIndex = 24
        '
        'btnKH
        '
        Me.btnKH.Location = New System.Drawing.Point(320, 93)
        Me.btnKH.Size = New System.Drawing.Size(60, 40)
        Me.btnKH.Text = "H"
        Me.btnKH.UseVisualStyleBackColor = True
        Me.btnKH.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKH.Tag = "H"
        Me.btnKH.TabStop = False
        Me.btnKH.Name = "btnKH"
        Me.btnKH.TabIndex = 25
        '
        'btnKJ
        '
        Me.btnKJ.Location = New System.Drawing.Point(383, 93)
        Me.btnKJ.Size = New System.Drawing.Size(60, 40)
        Me.btnKJ.Text = "J"
        Me.btnKJ.UseVisualStyleBackColor = True
        Me.btnKJ.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKJ.Tag = "J"
        Me.btnKJ.TabStop = False
        Me.btnKJ.Name = "btnKJ"
        Me.btnKJ.TabIndex = 26
        '
        'btnKK
        '
        Me.btnKK.Location = New System.Drawing.Point(446, 93)
        Me.btnKK.Size = New System.Drawing.Size(60, 40)
        Me.btnKK.Text = "K"
        Me.btnKK.UseVisualStyleBackColor = True
        Me.btnKK.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKK.Tag = "K"
        Me.btnKK.TabStop = False
        Me.btnKK.Name = "btnKK"
        Me.btnKK.TabIndex = 27
        '
        'btnKL
        '
        Me.btnKL.Location = New System.Drawing.Point(509, 93)
        Me.btnKL.Size = New System.Drawing.Size(60, 40)
        Me.btnKL.Text = "L"
        Me.btnKL.UseVisualStyleBackColor = True
        Me.btnKL.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKL.Tag = "L"
        Me.btnKL.TabStop = False
        Me.btnKL.Name = "btnKL"
        Me.btnKL.TabIndex = 28
        '
        'btnKGuion
        '
        Me.btnKGuion.Location = New System.Drawing.Point(572, 93)
        Me.btnKGuion.Size = New System.Drawing.Size(60, 40)
        Me.btnKGuion.Text = "-"
        Me.btnKGuion.UseVisualStyleBackColor = True
        Me.btnKGuion.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKGuion.Tag = "-"
        Me.btnKGuion.TabStop = False
        Me.btnKGuion.Name = "btnKGuion"
        Me.btnKGuion.TabIndex = 29
        '
        'btnKZ
        '
        Me.btnKZ.Location = New System.Drawing.Point(5, 137)
        Me.btnKZ.Size = New System.Drawing.Size(60, 40)
        Me.btnKZ.Text = "Z"
        Me.btnKZ.UseVisualStyleBackColor = True
        Me.btnKZ.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKZ.Tag = "Z"
        Me.btnKZ.TabStop = False
        Me.btnKZ.Name = "btnKZ"
        Me.btnKZ.TabIndex = 30
        '
        'btnKX
        '
        Me.btnKX.Location = New System.Drawing.Point(68, 137)
        Me.btnKX.Size = New System.Drawing.Size(60, 40)
        Me.btnKX.Text = "X"
        Me.btnKX.UseVisualStyleBackColor = True
        Me.btnKX.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKX.Tag = "X"
        Me.btnKX.TabStop = False
        Me.btnKX.Name = "btnKX"
        Me.btnKX.TabIndex = 31
        '
        'btnKC
        '
        Me.btnKC.Location = New System.Drawing.Point(131, 137)
        Me.btnKC.Size = New System.Drawing.Size(60, 40)
        Me.btnKC.Text = "C"
        Me.btnKC.UseVisualStyleBackColor = True
        Me.btnKC.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKC.Tag = "C"
        Me.btnKC.TabStop = False
        Me.btnKC.Name = "btnKC"
        Me.btnKC.TabIndex = 32
        '
        'btnKV
        '
        Me.btnKV.Location = New System.Drawing.Point(194, 137)
        Me.btnKV.Size = New System.Drawing.Size(60, 40)
        Me.btnKV.Text = "V"
        Me.btnKV.UseVisualStyleBackColor = True
        Me.btnKV.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKV.Tag = "V"
        Me.btnKV.TabStop = False
        Me.btnKV.Name = "btnKV"
        Me.btnKV.TabIndex = 33
        '
        'btnKB
        '
        Me.btnKB.Location = New System.Drawing.Point(257, 137)
        Me.btnKB.Size = New System.Drawing.Size(60, 40)
        Me.btnKB.Text = "B"
        Me.btnKB.UseVisualStyleBackColor = True
        Me.btnKB.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKB.Tag = "B"
        Me.btnKB.TabStop = False
        Me.btnKB.Name = "btnKB"
        Me.btnKB.TabIndex = 34
        '
        'btnKN
        '
        Me.btnKN.Location = New System.Drawing.Point(320, 137)
        Me.btnKN.Size = New System.Drawing.Size(60, 40)
        Me.btnKN.Text = "N"
        Me.btnKN.UseVisualStyleBackColor = True
        Me.btnKN.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKN.Tag = "N"
        Me.btnKN.TabStop = False
        Me.btnKN.Name = "btnKN"
        Me.btnKN.TabIndex = 35
        '
        'btnKM
        '
        Me.btnKM.Location = New System.Drawing.Point(383, 137)
        Me.btnKM.Size = New System.Drawing.Size(60, 40)
        Me.btnKM.Text = "M"
        Me.btnKM.UseVisualStyleBackColor = True
        Me.btnKM.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKM.Tag = "M"
        Me.btnKM.TabStop = False
        Me.btnKM.Name = "btnKM"
        Me.btnKM.TabIndex = 36
        '
        'btnKPunto
        '
        Me.btnKPunto.Location = New System.Drawing.Point(446, 137)
        Me.btnKPunto.Size = New System.Drawing.Size(60, 40)
        Me.btnKPunto.Text = "."
        Me.btnKPunto.UseVisualStyleBackColor = True
        Me.btnKPunto.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKPunto.Tag = "."
        Me.btnKPunto.TabStop = False
        Me.btnKPunto.Name = "btnKPunto"
        Me.btnKPunto.TabIndex = 37
        '
        'btnKComa
        '
        Me.btnKComa.Location = New System.Drawing.Point(509, 137)
        Me.btnKComa.Size = New System.Drawing.Size(60, 40)
        Me.btnKComa.Text = ","
        Me.btnKComa.UseVisualStyleBackColor = True
        Me.btnKComa.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKComa.Tag = ","
        Me.btnKComa.TabStop = False
        Me.btnKComa.Name = "btnKComa"
        Me.btnKComa.TabIndex = 38
        '
        'btnKArroba
        '
        Me.btnKArroba.Location = New System.Drawing.Point(572, 137)
        Me.btnKArroba.Size = New System.Drawing.Size(60, 40)
        Me.btnKArroba.Text = "@"
        Me.btnKArroba.UseVisualStyleBackColor = True
        Me.btnKArroba.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKArroba.Tag = "@"
        Me.btnKArroba.TabStop = False
        Me.btnKArroba.Name = "btnKArroba"
        Me.btnKArroba.TabIndex = 39
        '
        'btnEspacio
        '
        Me.btnEspacio.Location = New System.Drawing.Point(5, 181)
        Me.btnEspacio.Size = New System.Drawing.Size(315, 40)
        Me.btnEspacio.Text = "Espacio"
        Me.btnEspacio.UseVisualStyleBackColor = True
        Me.btnEspacio.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEspacio.TabStop = False
        Me.btnEspacio.Name = "btnEspacio"
        Me.btnEspacio.TabIndex = 40
        '
        'btnBorrar
        '
        Me.btnBorrar.Location = New System.Drawing.Point(325, 181)
        Me.btnBorrar.Size = New System.Drawing.Size(100, 40)
        Me.btnBorrar.Text = "Borrar"
        Me.btnBorrar.UseVisualStyleBackColor = True
        Me.btnBorrar.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.TabStop = False
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.TabIndex = 41
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(430, 181)
        Me.btnEnter.Size = New System.Drawing.Size(100, 40)
        Me.btnEnter.Text = "Enter"
        Me.btnEnter.UseVisualStyleBackColor = True
        Me.btnEnter.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnter.TabStop = False
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.TabIndex = 42
        '
        'btnCerrar
        '
        Me.btnCerrar.Location = New System.Drawing.Point(535, 181)
        Me.btnCerrar.Size = New System.Drawing.Size(100, 40)
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        Me.btnCerrar.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.TabStop = False
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.TabIndex = 43
        '
        'KeyboardNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 230)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnEnter)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnEspacio)
        Me.Controls.Add(Me.btnKArroba)
        Me.Controls.Add(Me.btnKComa)
        Me.Controls.Add(Me.btnKPunto)
        Me.Controls.Add(Me.btnKM)
        Me.Controls.Add(Me.btnKN)
        Me.Controls.Add(Me.btnKB)
        Me.Controls.Add(Me.btnKV)
        Me.Controls.Add(Me.btnKC)
        Me.Controls.Add(Me.btnKX)
        Me.Controls.Add(Me.btnKZ)
        Me.Controls.Add(Me.btnKGuion)
        Me.Controls.Add(Me.btnKL)
        Me.Controls.Add(Me.btnKK)
        Me.Controls.Add(Me.btnKJ)
        Me.Controls.Add(Me.btnKH)
        Me.Controls.Add(Me.btnKG)
        Me.Controls.Add(Me.btnKF)
        Me.Controls.Add(Me.btnKD)
        Me.Controls.Add(Me.btnKS)
        Me.Controls.Add(Me.btnKA)
        Me.Controls.Add(Me.btnKP)
        Me.Controls.Add(Me.btnKO)
        Me.Controls.Add(Me.btnKI)
        Me.Controls.Add(Me.btnKU)
        Me.Controls.Add(Me.btnKY)
        Me.Controls.Add(Me.btnKT)
        Me.Controls.Add(Me.btnKR)
        Me.Controls.Add(Me.btnKE)
        Me.Controls.Add(Me.btnKW)
        Me.Controls.Add(Me.btnKQ)
        Me.Controls.Add(Me.btnK0)
        Me.Controls.Add(Me.btnK9)
        Me.Controls.Add(Me.btnK8)
        Me.Controls.Add(Me.btnK7)
        Me.Controls.Add(Me.btnK6)
        Me.Controls.Add(Me.btnK5)
        Me.Controls.Add(Me.btnK4)
        Me.Controls.Add(Me.btnK3)
        Me.Controls.Add(Me.btnK2)
        Me.Controls.Add(Me.btnK1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(10, 10)
        Me.TopMost = True
        Me.ShowInTaskbar = False
        Me.Name = "KeyboardNew"
        Me.Text = "Teclado"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnK1 As System.Windows.Forms.Button
    Friend WithEvents btnK2 As System.Windows.Forms.Button
    Friend WithEvents btnK3 As System.Windows.Forms.Button
    Friend WithEvents btnK4 As System.Windows.Forms.Button
    Friend WithEvents btnK5 As System.Windows.Forms.Button
    Friend WithEvents btnK6 As System.Windows.Forms.Button
    Friend WithEvents btnK7 As System.Windows.Forms.Button
    Friend WithEvents btnK8 As System.Windows.Forms.Button
    Friend WithEvents btnK9 As System.Windows.Forms.Button
    Friend WithEvents btnK0 As System.Windows.Forms.Button
    Friend WithEvents btnKQ As System.Windows.Forms.Button
    Friend WithEvents btnKW As System.Windows.Forms.Button
    Friend WithEvents btnKE As System.Windows.Forms.Button
    Friend WithEvents btnKR As System.Windows.Forms.Button
    Friend WithEvents btnKT As System.Windows.Forms.Button
    Friend WithEvents btnKY As System.Windows.Forms.Button
    Friend WithEvents btnKU As System.Windows.Forms.Button
    Friend WithEvents btnKI As System.Windows.Forms.Button
    Friend WithEvents btnKO As System.Windows.Forms.Button
    Friend WithEvents btnKP As System.Windows.Forms.Button
    Friend WithEvents btnKA As System.Windows.Forms.Button
    Friend WithEvents btnKS As System.Windows.Forms.Button
    Friend WithEvents btnKD As System.Windows.Forms.Button
    Friend WithEvents btnKF As System.Windows.Forms.Button
    Friend WithEvents btnKG As System.Windows.Forms.Button
    Friend WithEvents btnKH As System.Windows.Forms.Button
    Friend WithEvents btnKJ As System.Windows.Forms.Button
    Friend WithEvents btnKK As System.Windows.Forms.Button
    Friend WithEvents btnKL As System.Windows.Forms.Button
    Friend WithEvents btnKGuion As System.Windows.Forms.Button
    Friend WithEvents btnKZ As System.Windows.Forms.Button
    Friend WithEvents btnKX As System.Windows.Forms.Button
    Friend WithEvents btnKC As System.Windows.Forms.Button
    Friend WithEvents btnKV As System.Windows.Forms.Button
    Friend WithEvents btnKB As System.Windows.Forms.Button
    Friend WithEvents btnKN As System.Windows.Forms.Button
    Friend WithEvents btnKM As System.Windows.Forms.Button
    Friend WithEvents btnKPunto As System.Windows.Forms.Button
    Friend WithEvents btnKComa As System.Windows.Forms.Button
    Friend WithEvents btnKArroba As System.Windows.Forms.Button
    Friend WithEvents btnEspacio As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnEnter As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
