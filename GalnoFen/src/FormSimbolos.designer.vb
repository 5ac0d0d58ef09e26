Partial Class FormSimbolos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSimbolos))
        Me.Button85 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button86 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button87 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button88 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button90 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button91 = New System.Windows.Forms.Button()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button92 = New System.Windows.Forms.Button()
        Me.Button93 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button94 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button95 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.Button96 = New System.Windows.Forms.Button()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.Button97 = New System.Windows.Forms.Button()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.Button98 = New System.Windows.Forms.Button()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.Button99 = New System.Windows.Forms.Button()
        Me.Button78 = New System.Windows.Forms.Button()
        Me.Button100 = New System.Windows.Forms.Button()
        Me.Button79 = New System.Windows.Forms.Button()
        Me.Button101 = New System.Windows.Forms.Button()
        Me.Button80 = New System.Windows.Forms.Button()
        Me.Button102 = New System.Windows.Forms.Button()
        Me.Button81 = New System.Windows.Forms.Button()
        Me.Button103 = New System.Windows.Forms.Button()
        Me.Button82 = New System.Windows.Forms.Button()
        Me.Button104 = New System.Windows.Forms.Button()
        Me.Button83 = New System.Windows.Forms.Button()
        Me.Button105 = New System.Windows.Forms.Button()
        Me.Button84 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button110 = New System.Windows.Forms.Button()
        Me.Button112 = New System.Windows.Forms.Button()
        Me.Button114 = New System.Windows.Forms.Button()
        Me.Button116 = New System.Windows.Forms.Button()
        Me.Button118 = New System.Windows.Forms.Button()
        Me.Button119 = New System.Windows.Forms.Button()
        Me.Button120 = New System.Windows.Forms.Button()
        Me.Button122 = New System.Windows.Forms.Button()
        Me.Button123 = New System.Windows.Forms.Button()
        Me.Button124 = New System.Windows.Forms.Button()
        Me.Button125 = New System.Windows.Forms.Button()
        Me.Button126 = New System.Windows.Forms.Button()
        Me.Button127 = New System.Windows.Forms.Button()
        Me.Button128 = New System.Windows.Forms.Button()
        Me.Button129 = New System.Windows.Forms.Button()
        Me.Button130 = New System.Windows.Forms.Button()
        Me.Button131 = New System.Windows.Forms.Button()
        Me.Button132 = New System.Windows.Forms.Button()
        Me.Button136 = New System.Windows.Forms.Button()
        Me.Button137 = New System.Windows.Forms.Button()
        Me.Button144 = New System.Windows.Forms.Button()
        Me.Button145 = New System.Windows.Forms.Button()
        Me.Button146 = New System.Windows.Forms.Button()
        Me.Button147 = New System.Windows.Forms.Button()
        Me.Button148 = New System.Windows.Forms.Button()
        Me.Button149 = New System.Windows.Forms.Button()
        Me.Button150 = New System.Windows.Forms.Button()
        Me.Button151 = New System.Windows.Forms.Button()
        Me.Button152 = New System.Windows.Forms.Button()
        Me.Button153 = New System.Windows.Forms.Button()
        Me.Button154 = New System.Windows.Forms.Button()
        Me.Button155 = New System.Windows.Forms.Button()
        Me.Button156 = New System.Windows.Forms.Button()
        Me.Button157 = New System.Windows.Forms.Button()
        Me.Button158 = New System.Windows.Forms.Button()
        Me.Button159 = New System.Windows.Forms.Button()
        Me.Button175 = New System.Windows.Forms.Button()
        Me.Button176 = New System.Windows.Forms.Button()
        Me.Button177 = New System.Windows.Forms.Button()
        Me.Button178 = New System.Windows.Forms.Button()
        Me.Button179 = New System.Windows.Forms.Button()
        Me.Button180 = New System.Windows.Forms.Button()
        Me.Button181 = New System.Windows.Forms.Button()
        Me.Button182 = New System.Windows.Forms.Button()
        Me.Button183 = New System.Windows.Forms.Button()
        Me.Button184 = New System.Windows.Forms.Button()
        Me.Button185 = New System.Windows.Forms.Button()
        Me.Button186 = New System.Windows.Forms.Button()
        Me.Button187 = New System.Windows.Forms.Button()
        Me.Button188 = New System.Windows.Forms.Button()
        Me.Button192 = New System.Windows.Forms.Button()
        Me.Button195 = New System.Windows.Forms.Button()
        Me.Button196 = New System.Windows.Forms.Button()
        Me.Button198 = New System.Windows.Forms.Button()
        Me.Button200 = New System.Windows.Forms.Button()
        Me.Button207 = New System.Windows.Forms.Button()
        Me.Button211 = New System.Windows.Forms.Button()
        Me.Button215 = New System.Windows.Forms.Button()
        Me.Button242 = New System.Windows.Forms.Button()
        Me.tabSym = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button166 = New System.Windows.Forms.Button()
        Me.Button167 = New System.Windows.Forms.Button()
        Me.Button168 = New System.Windows.Forms.Button()
        Me.Button172 = New System.Windows.Forms.Button()
        Me.Button173 = New System.Windows.Forms.Button()
        Me.Button189 = New System.Windows.Forms.Button()
        Me.Button190 = New System.Windows.Forms.Button()
        Me.Button193 = New System.Windows.Forms.Button()
        Me.Button141 = New System.Windows.Forms.Button()
        Me.Button143 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button89 = New System.Windows.Forms.Button()
        Me.Button107 = New System.Windows.Forms.Button()
        Me.Button113 = New System.Windows.Forms.Button()
        Me.Button117 = New System.Windows.Forms.Button()
        Me.Button133 = New System.Windows.Forms.Button()
        Me.Button135 = New System.Windows.Forms.Button()
        Me.Button139 = New System.Windows.Forms.Button()
        Me.Button206 = New System.Windows.Forms.Button()
        Me.Button212 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button174 = New System.Windows.Forms.Button()
        Me.Button410 = New System.Windows.Forms.Button()
        Me.Button411 = New System.Windows.Forms.Button()
        Me.Button412 = New System.Windows.Forms.Button()
        Me.Button413 = New System.Windows.Forms.Button()
        Me.Button414 = New System.Windows.Forms.Button()
        Me.Button415 = New System.Windows.Forms.Button()
        Me.Button416 = New System.Windows.Forms.Button()
        Me.Button417 = New System.Windows.Forms.Button()
        Me.Button418 = New System.Windows.Forms.Button()
        Me.Button419 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Button228 = New System.Windows.Forms.Button()
        Me.Button229 = New System.Windows.Forms.Button()
        Me.Button876 = New System.Windows.Forms.Button()
        Me.Button875 = New System.Windows.Forms.Button()
        Me.Button286 = New System.Windows.Forms.Button()
        Me.Button276 = New System.Windows.Forms.Button()
        Me.Button277 = New System.Windows.Forms.Button()
        Me.Button278 = New System.Windows.Forms.Button()
        Me.Button243 = New System.Windows.Forms.Button()
        Me.Button806 = New System.Windows.Forms.Button()
        Me.Button815 = New System.Windows.Forms.Button()
        Me.Button814 = New System.Windows.Forms.Button()
        Me.Button804 = New System.Windows.Forms.Button()
        Me.Button288 = New System.Windows.Forms.Button()
        Me.Button287 = New System.Windows.Forms.Button()
        Me.Button258 = New System.Windows.Forms.Button()
        Me.Button975 = New System.Windows.Forms.Button()
        Me.Button976 = New System.Windows.Forms.Button()
        Me.Button977 = New System.Windows.Forms.Button()
        Me.Button973 = New System.Windows.Forms.Button()
        Me.Button872 = New System.Windows.Forms.Button()
        Me.Button869 = New System.Windows.Forms.Button()
        Me.Button868 = New System.Windows.Forms.Button()
        Me.Button819 = New System.Windows.Forms.Button()
        Me.Button256 = New System.Windows.Forms.Button()
        Me.Button257 = New System.Windows.Forms.Button()
        Me.Button252 = New System.Windows.Forms.Button()
        Me.Button253 = New System.Windows.Forms.Button()
        Me.Button254 = New System.Windows.Forms.Button()
        Me.Button251 = New System.Windows.Forms.Button()
        Me.Button248 = New System.Windows.Forms.Button()
        Me.Button249 = New System.Windows.Forms.Button()
        Me.Button244 = New System.Windows.Forms.Button()
        Me.Button245 = New System.Windows.Forms.Button()
        Me.Button246 = New System.Windows.Forms.Button()
        Me.Button247 = New System.Windows.Forms.Button()
        Me.Button470 = New System.Windows.Forms.Button()
        Me.Button471 = New System.Windows.Forms.Button()
        Me.Button472 = New System.Windows.Forms.Button()
        Me.Button473 = New System.Windows.Forms.Button()
        Me.Button474 = New System.Windows.Forms.Button()
        Me.Button475 = New System.Windows.Forms.Button()
        Me.Button476 = New System.Windows.Forms.Button()
        Me.Button477 = New System.Windows.Forms.Button()
        Me.Button478 = New System.Windows.Forms.Button()
        Me.Button479 = New System.Windows.Forms.Button()
        Me.Button480 = New System.Windows.Forms.Button()
        Me.Button481 = New System.Windows.Forms.Button()
        Me.Button482 = New System.Windows.Forms.Button()
        Me.Button483 = New System.Windows.Forms.Button()
        Me.Button484 = New System.Windows.Forms.Button()
        Me.Button485 = New System.Windows.Forms.Button()
        Me.Button486 = New System.Windows.Forms.Button()
        Me.Button487 = New System.Windows.Forms.Button()
        Me.Button488 = New System.Windows.Forms.Button()
        Me.Button489 = New System.Windows.Forms.Button()
        Me.Button490 = New System.Windows.Forms.Button()
        Me.Button491 = New System.Windows.Forms.Button()
        Me.Button492 = New System.Windows.Forms.Button()
        Me.Button493 = New System.Windows.Forms.Button()
        Me.Button494 = New System.Windows.Forms.Button()
        Me.Button495 = New System.Windows.Forms.Button()
        Me.Button496 = New System.Windows.Forms.Button()
        Me.Button443 = New System.Windows.Forms.Button()
        Me.Button444 = New System.Windows.Forms.Button()
        Me.Button445 = New System.Windows.Forms.Button()
        Me.Button446 = New System.Windows.Forms.Button()
        Me.Button447 = New System.Windows.Forms.Button()
        Me.Button448 = New System.Windows.Forms.Button()
        Me.Button449 = New System.Windows.Forms.Button()
        Me.Button450 = New System.Windows.Forms.Button()
        Me.Button451 = New System.Windows.Forms.Button()
        Me.Button453 = New System.Windows.Forms.Button()
        Me.Button454 = New System.Windows.Forms.Button()
        Me.Button455 = New System.Windows.Forms.Button()
        Me.Button456 = New System.Windows.Forms.Button()
        Me.Button457 = New System.Windows.Forms.Button()
        Me.Button458 = New System.Windows.Forms.Button()
        Me.Button459 = New System.Windows.Forms.Button()
        Me.Button460 = New System.Windows.Forms.Button()
        Me.Button461 = New System.Windows.Forms.Button()
        Me.Button462 = New System.Windows.Forms.Button()
        Me.Button463 = New System.Windows.Forms.Button()
        Me.Button464 = New System.Windows.Forms.Button()
        Me.Button465 = New System.Windows.Forms.Button()
        Me.Button466 = New System.Windows.Forms.Button()
        Me.Button467 = New System.Windows.Forms.Button()
        Me.Button468 = New System.Windows.Forms.Button()
        Me.Button469 = New System.Windows.Forms.Button()
        Me.Button439 = New System.Windows.Forms.Button()
        Me.Button441 = New System.Windows.Forms.Button()
        Me.Button442 = New System.Windows.Forms.Button()
        Me.Button438 = New System.Windows.Forms.Button()
        Me.Button161 = New System.Windows.Forms.Button()
        Me.Button309 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button500 = New System.Windows.Forms.Button()
        Me.Button501 = New System.Windows.Forms.Button()
        Me.Button502 = New System.Windows.Forms.Button()
        Me.Button503 = New System.Windows.Forms.Button()
        Me.Button504 = New System.Windows.Forms.Button()
        Me.Button505 = New System.Windows.Forms.Button()
        Me.Button506 = New System.Windows.Forms.Button()
        Me.Button507 = New System.Windows.Forms.Button()
        Me.Button508 = New System.Windows.Forms.Button()
        Me.Button509 = New System.Windows.Forms.Button()
        Me.Button510 = New System.Windows.Forms.Button()
        Me.Button511 = New System.Windows.Forms.Button()
        Me.Button512 = New System.Windows.Forms.Button()
        Me.Button513 = New System.Windows.Forms.Button()
        Me.Button514 = New System.Windows.Forms.Button()
        Me.Button515 = New System.Windows.Forms.Button()
        Me.Button516 = New System.Windows.Forms.Button()
        Me.Button517 = New System.Windows.Forms.Button()
        Me.Button518 = New System.Windows.Forms.Button()
        Me.Button519 = New System.Windows.Forms.Button()
        Me.Button520 = New System.Windows.Forms.Button()
        Me.Button521 = New System.Windows.Forms.Button()
        Me.Button522 = New System.Windows.Forms.Button()
        Me.Button523 = New System.Windows.Forms.Button()
        Me.Button524 = New System.Windows.Forms.Button()
        Me.Button525 = New System.Windows.Forms.Button()
        Me.Button526 = New System.Windows.Forms.Button()
        Me.Button527 = New System.Windows.Forms.Button()
        Me.Button528 = New System.Windows.Forms.Button()
        Me.Button529 = New System.Windows.Forms.Button()
        Me.Button530 = New System.Windows.Forms.Button()
        Me.Button531 = New System.Windows.Forms.Button()
        Me.Button532 = New System.Windows.Forms.Button()
        Me.Button533 = New System.Windows.Forms.Button()
        Me.Button534 = New System.Windows.Forms.Button()
        Me.Button535 = New System.Windows.Forms.Button()
        Me.Button536 = New System.Windows.Forms.Button()
        Me.Button537 = New System.Windows.Forms.Button()
        Me.Button538 = New System.Windows.Forms.Button()
        Me.Button539 = New System.Windows.Forms.Button()
        Me.Button540 = New System.Windows.Forms.Button()
        Me.Button541 = New System.Windows.Forms.Button()
        Me.Button542 = New System.Windows.Forms.Button()
        Me.Button543 = New System.Windows.Forms.Button()
        Me.Button544 = New System.Windows.Forms.Button()
        Me.Button545 = New System.Windows.Forms.Button()
        Me.Button546 = New System.Windows.Forms.Button()
        Me.Button547 = New System.Windows.Forms.Button()
        Me.Button549 = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button197 = New System.Windows.Forms.Button()
        Me.Button201 = New System.Windows.Forms.Button()
        Me.Button202 = New System.Windows.Forms.Button()
        Me.Button171 = New System.Windows.Forms.Button()
        Me.Button169 = New System.Windows.Forms.Button()
        Me.Button170 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button106 = New System.Windows.Forms.Button()
        Me.Button108 = New System.Windows.Forms.Button()
        Me.Button109 = New System.Windows.Forms.Button()
        Me.Button111 = New System.Windows.Forms.Button()
        Me.Button115 = New System.Windows.Forms.Button()
        Me.Button121 = New System.Windows.Forms.Button()
        Me.Button134 = New System.Windows.Forms.Button()
        Me.Button138 = New System.Windows.Forms.Button()
        Me.Button140 = New System.Windows.Forms.Button()
        Me.Button142 = New System.Windows.Forms.Button()
        Me.Button160 = New System.Windows.Forms.Button()
        Me.Button162 = New System.Windows.Forms.Button()
        Me.Button163 = New System.Windows.Forms.Button()
        Me.Button164 = New System.Windows.Forms.Button()
        Me.Button165 = New System.Windows.Forms.Button()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCpy = New System.Windows.Forms.Button()
        Me.cmdClr = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.tabSym.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button85
        '
        resources.ApplyResources(Me.Button85, "Button85")
        Me.Button85.Name = "Button85"
        Me.Button85.TabStop = False
        Me.Button85.Tag = "high"
        Me.Button85.UseVisualStyleBackColor = True
        '
        'Button64
        '
        resources.ApplyResources(Me.Button64, "Button64")
        Me.Button64.Name = "Button64"
        Me.Button64.TabStop = False
        Me.Button64.Tag = "high"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Button86
        '
        resources.ApplyResources(Me.Button86, "Button86")
        Me.Button86.Name = "Button86"
        Me.Button86.TabStop = False
        Me.Button86.Tag = "high"
        Me.Button86.UseVisualStyleBackColor = True
        '
        'Button65
        '
        resources.ApplyResources(Me.Button65, "Button65")
        Me.Button65.Name = "Button65"
        Me.Button65.TabStop = False
        Me.Button65.Tag = "high"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Button87
        '
        resources.ApplyResources(Me.Button87, "Button87")
        Me.Button87.Name = "Button87"
        Me.Button87.TabStop = False
        Me.Button87.Tag = "high"
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button66
        '
        resources.ApplyResources(Me.Button66, "Button66")
        Me.Button66.Name = "Button66"
        Me.Button66.TabStop = False
        Me.Button66.Tag = "high"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Button88
        '
        resources.ApplyResources(Me.Button88, "Button88")
        Me.Button88.Name = "Button88"
        Me.Button88.TabStop = False
        Me.Button88.Tag = "high"
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button67
        '
        resources.ApplyResources(Me.Button67, "Button67")
        Me.Button67.Name = "Button67"
        Me.Button67.TabStop = False
        Me.Button67.Tag = "high"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Button68
        '
        resources.ApplyResources(Me.Button68, "Button68")
        Me.Button68.Name = "Button68"
        Me.Button68.TabStop = False
        Me.Button68.Tag = "high"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Button90
        '
        resources.ApplyResources(Me.Button90, "Button90")
        Me.Button90.Name = "Button90"
        Me.Button90.TabStop = False
        Me.Button90.Tag = "high"
        Me.Button90.UseVisualStyleBackColor = True
        '
        'Button69
        '
        resources.ApplyResources(Me.Button69, "Button69")
        Me.Button69.Name = "Button69"
        Me.Button69.TabStop = False
        Me.Button69.Tag = "high"
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Button91
        '
        resources.ApplyResources(Me.Button91, "Button91")
        Me.Button91.Name = "Button91"
        Me.Button91.TabStop = False
        Me.Button91.Tag = "high"
        Me.Button91.UseVisualStyleBackColor = True
        '
        'Button70
        '
        resources.ApplyResources(Me.Button70, "Button70")
        Me.Button70.Name = "Button70"
        Me.Button70.TabStop = False
        Me.Button70.Tag = "high"
        Me.Button70.UseVisualStyleBackColor = True
        '
        'Button92
        '
        resources.ApplyResources(Me.Button92, "Button92")
        Me.Button92.Name = "Button92"
        Me.Button92.TabStop = False
        Me.Button92.Tag = "high"
        Me.Button92.UseVisualStyleBackColor = True
        '
        'Button93
        '
        resources.ApplyResources(Me.Button93, "Button93")
        Me.Button93.Name = "Button93"
        Me.Button93.TabStop = False
        Me.Button93.Tag = "high"
        Me.Button93.UseVisualStyleBackColor = True
        '
        'Button72
        '
        resources.ApplyResources(Me.Button72, "Button72")
        Me.Button72.Name = "Button72"
        Me.Button72.TabStop = False
        Me.Button72.Tag = "high"
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button94
        '
        resources.ApplyResources(Me.Button94, "Button94")
        Me.Button94.Name = "Button94"
        Me.Button94.TabStop = False
        Me.Button94.Tag = "high"
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Button73
        '
        resources.ApplyResources(Me.Button73, "Button73")
        Me.Button73.Name = "Button73"
        Me.Button73.TabStop = False
        Me.Button73.Tag = "high"
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button95
        '
        resources.ApplyResources(Me.Button95, "Button95")
        Me.Button95.Name = "Button95"
        Me.Button95.TabStop = False
        Me.Button95.Tag = "high"
        Me.Button95.UseVisualStyleBackColor = True
        '
        'Button74
        '
        resources.ApplyResources(Me.Button74, "Button74")
        Me.Button74.Name = "Button74"
        Me.Button74.TabStop = False
        Me.Button74.Tag = "high"
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Button96
        '
        resources.ApplyResources(Me.Button96, "Button96")
        Me.Button96.Name = "Button96"
        Me.Button96.TabStop = False
        Me.Button96.Tag = "high"
        Me.Button96.UseVisualStyleBackColor = True
        '
        'Button75
        '
        resources.ApplyResources(Me.Button75, "Button75")
        Me.Button75.Name = "Button75"
        Me.Button75.TabStop = False
        Me.Button75.Tag = "high"
        Me.Button75.UseVisualStyleBackColor = True
        '
        'Button97
        '
        resources.ApplyResources(Me.Button97, "Button97")
        Me.Button97.Name = "Button97"
        Me.Button97.TabStop = False
        Me.Button97.Tag = "high"
        Me.Button97.UseVisualStyleBackColor = True
        '
        'Button76
        '
        resources.ApplyResources(Me.Button76, "Button76")
        Me.Button76.Name = "Button76"
        Me.Button76.TabStop = False
        Me.Button76.Tag = "high"
        Me.Button76.UseVisualStyleBackColor = True
        '
        'Button98
        '
        resources.ApplyResources(Me.Button98, "Button98")
        Me.Button98.Name = "Button98"
        Me.Button98.TabStop = False
        Me.Button98.Tag = "high"
        Me.Button98.UseVisualStyleBackColor = True
        '
        'Button77
        '
        resources.ApplyResources(Me.Button77, "Button77")
        Me.Button77.Name = "Button77"
        Me.Button77.TabStop = False
        Me.Button77.Tag = "high"
        Me.Button77.UseVisualStyleBackColor = True
        '
        'Button99
        '
        resources.ApplyResources(Me.Button99, "Button99")
        Me.Button99.Name = "Button99"
        Me.Button99.TabStop = False
        Me.Button99.Tag = "high"
        Me.Button99.UseVisualStyleBackColor = True
        '
        'Button78
        '
        resources.ApplyResources(Me.Button78, "Button78")
        Me.Button78.Name = "Button78"
        Me.Button78.TabStop = False
        Me.Button78.Tag = "high"
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Button100
        '
        resources.ApplyResources(Me.Button100, "Button100")
        Me.Button100.Name = "Button100"
        Me.Button100.TabStop = False
        Me.Button100.Tag = "high"
        Me.Button100.UseVisualStyleBackColor = True
        '
        'Button79
        '
        resources.ApplyResources(Me.Button79, "Button79")
        Me.Button79.Name = "Button79"
        Me.Button79.TabStop = False
        Me.Button79.Tag = "high"
        Me.Button79.UseVisualStyleBackColor = True
        '
        'Button101
        '
        resources.ApplyResources(Me.Button101, "Button101")
        Me.Button101.Name = "Button101"
        Me.Button101.TabStop = False
        Me.Button101.Tag = "high"
        Me.Button101.UseVisualStyleBackColor = True
        '
        'Button80
        '
        resources.ApplyResources(Me.Button80, "Button80")
        Me.Button80.Name = "Button80"
        Me.Button80.TabStop = False
        Me.Button80.Tag = "high"
        Me.Button80.UseVisualStyleBackColor = True
        '
        'Button102
        '
        resources.ApplyResources(Me.Button102, "Button102")
        Me.Button102.Name = "Button102"
        Me.Button102.TabStop = False
        Me.Button102.Tag = "high"
        Me.Button102.UseVisualStyleBackColor = True
        '
        'Button81
        '
        resources.ApplyResources(Me.Button81, "Button81")
        Me.Button81.Name = "Button81"
        Me.Button81.TabStop = False
        Me.Button81.Tag = "high"
        Me.Button81.UseVisualStyleBackColor = True
        '
        'Button103
        '
        resources.ApplyResources(Me.Button103, "Button103")
        Me.Button103.Name = "Button103"
        Me.Button103.TabStop = False
        Me.Button103.Tag = "high"
        Me.Button103.UseVisualStyleBackColor = True
        '
        'Button82
        '
        resources.ApplyResources(Me.Button82, "Button82")
        Me.Button82.Name = "Button82"
        Me.Button82.TabStop = False
        Me.Button82.Tag = "high"
        Me.Button82.UseVisualStyleBackColor = True
        '
        'Button104
        '
        resources.ApplyResources(Me.Button104, "Button104")
        Me.Button104.Name = "Button104"
        Me.Button104.TabStop = False
        Me.Button104.Tag = "high"
        Me.Button104.UseVisualStyleBackColor = True
        '
        'Button83
        '
        resources.ApplyResources(Me.Button83, "Button83")
        Me.Button83.Name = "Button83"
        Me.Button83.TabStop = False
        Me.Button83.Tag = "high"
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button105
        '
        resources.ApplyResources(Me.Button105, "Button105")
        Me.Button105.Name = "Button105"
        Me.Button105.TabStop = False
        Me.Button105.Tag = "high"
        Me.Button105.UseVisualStyleBackColor = True
        '
        'Button84
        '
        resources.ApplyResources(Me.Button84, "Button84")
        Me.Button84.Name = "Button84"
        Me.Button84.TabStop = False
        Me.Button84.Tag = "high"
        Me.Button84.UseVisualStyleBackColor = True
        '
        'Button26
        '
        resources.ApplyResources(Me.Button26, "Button26")
        Me.Button26.Name = "Button26"
        Me.Button26.TabStop = False
        Me.Button26.Tag = "high"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button28
        '
        resources.ApplyResources(Me.Button28, "Button28")
        Me.Button28.Name = "Button28"
        Me.Button28.TabStop = False
        Me.Button28.Tag = "high"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        resources.ApplyResources(Me.Button29, "Button29")
        Me.Button29.Name = "Button29"
        Me.Button29.TabStop = False
        Me.Button29.Tag = "high"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        resources.ApplyResources(Me.Button30, "Button30")
        Me.Button30.Name = "Button30"
        Me.Button30.TabStop = False
        Me.Button30.Tag = "high"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        resources.ApplyResources(Me.Button31, "Button31")
        Me.Button31.Name = "Button31"
        Me.Button31.TabStop = False
        Me.Button31.Tag = "high"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        resources.ApplyResources(Me.Button32, "Button32")
        Me.Button32.Name = "Button32"
        Me.Button32.TabStop = False
        Me.Button32.Tag = "high"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        resources.ApplyResources(Me.Button33, "Button33")
        Me.Button33.Name = "Button33"
        Me.Button33.TabStop = False
        Me.Button33.Tag = "high"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button34
        '
        resources.ApplyResources(Me.Button34, "Button34")
        Me.Button34.Name = "Button34"
        Me.Button34.TabStop = False
        Me.Button34.Tag = "high"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        resources.ApplyResources(Me.Button35, "Button35")
        Me.Button35.Name = "Button35"
        Me.Button35.TabStop = False
        Me.Button35.Tag = "high"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button36
        '
        resources.ApplyResources(Me.Button36, "Button36")
        Me.Button36.Name = "Button36"
        Me.Button36.TabStop = False
        Me.Button36.Tag = "high"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button40
        '
        resources.ApplyResources(Me.Button40, "Button40")
        Me.Button40.Name = "Button40"
        Me.Button40.TabStop = False
        Me.Button40.Tag = "high"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button42
        '
        resources.ApplyResources(Me.Button42, "Button42")
        Me.Button42.Name = "Button42"
        Me.Button42.TabStop = False
        Me.Button42.Tag = "high"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button19
        '
        resources.ApplyResources(Me.Button19, "Button19")
        Me.Button19.Name = "Button19"
        Me.Button19.TabStop = False
        Me.Button19.Tag = "high"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button21
        '
        resources.ApplyResources(Me.Button21, "Button21")
        Me.Button21.Name = "Button21"
        Me.Button21.TabStop = False
        Me.Button21.Tag = "high"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button17
        '
        resources.ApplyResources(Me.Button17, "Button17")
        Me.Button17.Name = "Button17"
        Me.Button17.TabStop = False
        Me.Button17.Tag = "high"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        resources.ApplyResources(Me.Button18, "Button18")
        Me.Button18.Name = "Button18"
        Me.Button18.TabStop = False
        Me.Button18.Tag = "high"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button14
        '
        resources.ApplyResources(Me.Button14, "Button14")
        Me.Button14.Name = "Button14"
        Me.Button14.TabStop = False
        Me.Button14.Tag = "high"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        resources.ApplyResources(Me.Button15, "Button15")
        Me.Button15.Name = "Button15"
        Me.Button15.TabStop = False
        Me.Button15.Tag = "high"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button10
        '
        resources.ApplyResources(Me.Button10, "Button10")
        Me.Button10.Name = "Button10"
        Me.Button10.TabStop = False
        Me.Button10.Tag = "high"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.Name = "Button11"
        Me.Button11.TabStop = False
        Me.Button11.Tag = "high"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        resources.ApplyResources(Me.Button12, "Button12")
        Me.Button12.Name = "Button12"
        Me.Button12.TabStop = False
        Me.Button12.Tag = "high"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button7
        '
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.TabStop = False
        Me.Button7.Tag = "high"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.TabStop = False
        Me.Button8.Tag = "high"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.TabStop = False
        Me.Button9.Tag = "high"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.TabStop = False
        Me.Button4.Tag = "high"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.TabStop = False
        Me.Button5.Tag = "high"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.TabStop = False
        Me.Button6.Tag = "high"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.TabStop = False
        Me.Button3.Tag = "high"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.TabStop = False
        Me.Button2.Tag = "high"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button110
        '
        resources.ApplyResources(Me.Button110, "Button110")
        Me.Button110.Name = "Button110"
        Me.Button110.TabStop = False
        Me.Button110.Tag = "low"
        Me.Button110.UseVisualStyleBackColor = True
        '
        'Button112
        '
        resources.ApplyResources(Me.Button112, "Button112")
        Me.Button112.Name = "Button112"
        Me.Button112.TabStop = False
        Me.Button112.Tag = "low"
        Me.Button112.UseVisualStyleBackColor = True
        '
        'Button114
        '
        resources.ApplyResources(Me.Button114, "Button114")
        Me.Button114.Name = "Button114"
        Me.Button114.TabStop = False
        Me.Button114.Tag = "low"
        Me.Button114.UseVisualStyleBackColor = True
        '
        'Button116
        '
        resources.ApplyResources(Me.Button116, "Button116")
        Me.Button116.Name = "Button116"
        Me.Button116.TabStop = False
        Me.Button116.Tag = "low"
        Me.Button116.UseVisualStyleBackColor = True
        '
        'Button118
        '
        resources.ApplyResources(Me.Button118, "Button118")
        Me.Button118.Name = "Button118"
        Me.Button118.TabStop = False
        Me.Button118.Tag = "low"
        Me.Button118.UseVisualStyleBackColor = True
        '
        'Button119
        '
        resources.ApplyResources(Me.Button119, "Button119")
        Me.Button119.Name = "Button119"
        Me.Button119.TabStop = False
        Me.Button119.Tag = "low"
        Me.Button119.UseVisualStyleBackColor = True
        '
        'Button120
        '
        resources.ApplyResources(Me.Button120, "Button120")
        Me.Button120.Name = "Button120"
        Me.Button120.TabStop = False
        Me.Button120.Tag = "low"
        Me.Button120.UseVisualStyleBackColor = True
        '
        'Button122
        '
        resources.ApplyResources(Me.Button122, "Button122")
        Me.Button122.Name = "Button122"
        Me.Button122.TabStop = False
        Me.Button122.Tag = "low"
        Me.Button122.UseVisualStyleBackColor = True
        '
        'Button123
        '
        resources.ApplyResources(Me.Button123, "Button123")
        Me.Button123.Name = "Button123"
        Me.Button123.TabStop = False
        Me.Button123.Tag = "low"
        Me.Button123.UseVisualStyleBackColor = True
        '
        'Button124
        '
        resources.ApplyResources(Me.Button124, "Button124")
        Me.Button124.Name = "Button124"
        Me.Button124.TabStop = False
        Me.Button124.Tag = "low"
        Me.Button124.UseVisualStyleBackColor = True
        '
        'Button125
        '
        resources.ApplyResources(Me.Button125, "Button125")
        Me.Button125.Name = "Button125"
        Me.Button125.TabStop = False
        Me.Button125.Tag = "low"
        Me.Button125.UseVisualStyleBackColor = True
        '
        'Button126
        '
        resources.ApplyResources(Me.Button126, "Button126")
        Me.Button126.Name = "Button126"
        Me.Button126.TabStop = False
        Me.Button126.Tag = "low"
        Me.Button126.UseVisualStyleBackColor = True
        '
        'Button127
        '
        resources.ApplyResources(Me.Button127, "Button127")
        Me.Button127.Name = "Button127"
        Me.Button127.TabStop = False
        Me.Button127.Tag = "low"
        Me.Button127.UseVisualStyleBackColor = True
        '
        'Button128
        '
        resources.ApplyResources(Me.Button128, "Button128")
        Me.Button128.Name = "Button128"
        Me.Button128.TabStop = False
        Me.Button128.Tag = "low"
        Me.Button128.UseVisualStyleBackColor = True
        '
        'Button129
        '
        resources.ApplyResources(Me.Button129, "Button129")
        Me.Button129.Name = "Button129"
        Me.Button129.TabStop = False
        Me.Button129.Tag = "low"
        Me.Button129.UseVisualStyleBackColor = True
        '
        'Button130
        '
        resources.ApplyResources(Me.Button130, "Button130")
        Me.Button130.Name = "Button130"
        Me.Button130.TabStop = False
        Me.Button130.Tag = "low"
        Me.Button130.UseVisualStyleBackColor = True
        '
        'Button131
        '
        resources.ApplyResources(Me.Button131, "Button131")
        Me.Button131.Name = "Button131"
        Me.Button131.TabStop = False
        Me.Button131.Tag = "low"
        Me.Button131.UseVisualStyleBackColor = True
        '
        'Button132
        '
        resources.ApplyResources(Me.Button132, "Button132")
        Me.Button132.Name = "Button132"
        Me.Button132.TabStop = False
        Me.Button132.Tag = "low"
        Me.Button132.UseVisualStyleBackColor = True
        '
        'Button136
        '
        resources.ApplyResources(Me.Button136, "Button136")
        Me.Button136.Name = "Button136"
        Me.Button136.TabStop = False
        Me.Button136.Tag = "symbol"
        Me.Button136.UseVisualStyleBackColor = True
        '
        'Button137
        '
        resources.ApplyResources(Me.Button137, "Button137")
        Me.Button137.Name = "Button137"
        Me.Button137.TabStop = False
        Me.Button137.Tag = "symbol"
        Me.Button137.UseVisualStyleBackColor = True
        '
        'Button144
        '
        resources.ApplyResources(Me.Button144, "Button144")
        Me.Button144.Name = "Button144"
        Me.Button144.TabStop = False
        Me.Button144.Tag = "symbol"
        Me.Button144.UseVisualStyleBackColor = True
        '
        'Button145
        '
        resources.ApplyResources(Me.Button145, "Button145")
        Me.Button145.Name = "Button145"
        Me.Button145.TabStop = False
        Me.Button145.Tag = "symbol"
        Me.Button145.UseVisualStyleBackColor = True
        '
        'Button146
        '
        resources.ApplyResources(Me.Button146, "Button146")
        Me.Button146.Name = "Button146"
        Me.Button146.TabStop = False
        Me.Button146.Tag = "symbol"
        Me.Button146.UseVisualStyleBackColor = True
        '
        'Button147
        '
        resources.ApplyResources(Me.Button147, "Button147")
        Me.Button147.Name = "Button147"
        Me.Button147.TabStop = False
        Me.Button147.Tag = "symbol"
        Me.Button147.UseVisualStyleBackColor = True
        '
        'Button148
        '
        resources.ApplyResources(Me.Button148, "Button148")
        Me.Button148.Name = "Button148"
        Me.Button148.TabStop = False
        Me.Button148.Tag = "symbol"
        Me.Button148.UseVisualStyleBackColor = True
        '
        'Button149
        '
        resources.ApplyResources(Me.Button149, "Button149")
        Me.Button149.Name = "Button149"
        Me.Button149.TabStop = False
        Me.Button149.Tag = "symbol"
        Me.Button149.UseVisualStyleBackColor = True
        '
        'Button150
        '
        resources.ApplyResources(Me.Button150, "Button150")
        Me.Button150.Name = "Button150"
        Me.Button150.TabStop = False
        Me.Button150.Tag = "symbol"
        Me.Button150.UseVisualStyleBackColor = True
        '
        'Button151
        '
        resources.ApplyResources(Me.Button151, "Button151")
        Me.Button151.Name = "Button151"
        Me.Button151.TabStop = False
        Me.Button151.Tag = "symbol"
        Me.Button151.UseVisualStyleBackColor = True
        '
        'Button152
        '
        resources.ApplyResources(Me.Button152, "Button152")
        Me.Button152.Name = "Button152"
        Me.Button152.TabStop = False
        Me.Button152.Tag = "symbol"
        Me.Button152.UseVisualStyleBackColor = True
        '
        'Button153
        '
        resources.ApplyResources(Me.Button153, "Button153")
        Me.Button153.Name = "Button153"
        Me.Button153.TabStop = False
        Me.Button153.Tag = "symbol"
        Me.Button153.UseVisualStyleBackColor = True
        '
        'Button154
        '
        resources.ApplyResources(Me.Button154, "Button154")
        Me.Button154.Name = "Button154"
        Me.Button154.TabStop = False
        Me.Button154.Tag = "symbol"
        Me.Button154.UseVisualStyleBackColor = True
        '
        'Button155
        '
        resources.ApplyResources(Me.Button155, "Button155")
        Me.Button155.Name = "Button155"
        Me.Button155.TabStop = False
        Me.Button155.Tag = "symbol"
        Me.Button155.UseVisualStyleBackColor = True
        '
        'Button156
        '
        resources.ApplyResources(Me.Button156, "Button156")
        Me.Button156.Name = "Button156"
        Me.Button156.TabStop = False
        Me.Button156.Tag = "symbol"
        Me.Button156.UseVisualStyleBackColor = True
        '
        'Button157
        '
        resources.ApplyResources(Me.Button157, "Button157")
        Me.Button157.Name = "Button157"
        Me.Button157.TabStop = False
        Me.Button157.Tag = "symbol"
        Me.Button157.UseVisualStyleBackColor = True
        '
        'Button158
        '
        resources.ApplyResources(Me.Button158, "Button158")
        Me.Button158.Name = "Button158"
        Me.Button158.TabStop = False
        Me.Button158.Tag = "symbol"
        Me.Button158.UseVisualStyleBackColor = True
        '
        'Button159
        '
        resources.ApplyResources(Me.Button159, "Button159")
        Me.Button159.Name = "Button159"
        Me.Button159.TabStop = False
        Me.Button159.Tag = "symbol"
        Me.Button159.UseVisualStyleBackColor = True
        '
        'Button175
        '
        resources.ApplyResources(Me.Button175, "Button175")
        Me.Button175.Name = "Button175"
        Me.Button175.TabStop = False
        Me.Button175.Tag = "symbol"
        Me.Button175.UseVisualStyleBackColor = True
        '
        'Button176
        '
        resources.ApplyResources(Me.Button176, "Button176")
        Me.Button176.Name = "Button176"
        Me.Button176.TabStop = False
        Me.Button176.Tag = "symbol"
        Me.Button176.UseVisualStyleBackColor = True
        '
        'Button177
        '
        resources.ApplyResources(Me.Button177, "Button177")
        Me.Button177.Name = "Button177"
        Me.Button177.TabStop = False
        Me.Button177.Tag = "symbol"
        Me.Button177.UseVisualStyleBackColor = True
        '
        'Button178
        '
        resources.ApplyResources(Me.Button178, "Button178")
        Me.Button178.Name = "Button178"
        Me.Button178.TabStop = False
        Me.Button178.Tag = "symbol"
        Me.Button178.UseVisualStyleBackColor = True
        '
        'Button179
        '
        resources.ApplyResources(Me.Button179, "Button179")
        Me.Button179.Name = "Button179"
        Me.Button179.TabStop = False
        Me.Button179.Tag = "symbol"
        Me.Button179.UseVisualStyleBackColor = True
        '
        'Button180
        '
        resources.ApplyResources(Me.Button180, "Button180")
        Me.Button180.Name = "Button180"
        Me.Button180.TabStop = False
        Me.Button180.Tag = "symbol"
        Me.Button180.UseVisualStyleBackColor = True
        '
        'Button181
        '
        resources.ApplyResources(Me.Button181, "Button181")
        Me.Button181.Name = "Button181"
        Me.Button181.TabStop = False
        Me.Button181.Tag = "symbol"
        Me.Button181.UseVisualStyleBackColor = True
        '
        'Button182
        '
        resources.ApplyResources(Me.Button182, "Button182")
        Me.Button182.Name = "Button182"
        Me.Button182.TabStop = False
        Me.Button182.Tag = "symbol"
        Me.Button182.UseVisualStyleBackColor = True
        '
        'Button183
        '
        resources.ApplyResources(Me.Button183, "Button183")
        Me.Button183.Name = "Button183"
        Me.Button183.TabStop = False
        Me.Button183.Tag = "symbol"
        Me.Button183.UseVisualStyleBackColor = True
        '
        'Button184
        '
        resources.ApplyResources(Me.Button184, "Button184")
        Me.Button184.Name = "Button184"
        Me.Button184.TabStop = False
        Me.Button184.Tag = "symbol"
        Me.Button184.UseVisualStyleBackColor = True
        '
        'Button185
        '
        resources.ApplyResources(Me.Button185, "Button185")
        Me.Button185.Name = "Button185"
        Me.Button185.TabStop = False
        Me.Button185.Tag = "symbol"
        Me.Button185.UseVisualStyleBackColor = True
        '
        'Button186
        '
        resources.ApplyResources(Me.Button186, "Button186")
        Me.Button186.Name = "Button186"
        Me.Button186.TabStop = False
        Me.Button186.Tag = "symbol"
        Me.Button186.UseVisualStyleBackColor = True
        '
        'Button187
        '
        resources.ApplyResources(Me.Button187, "Button187")
        Me.Button187.Name = "Button187"
        Me.Button187.TabStop = False
        Me.Button187.Tag = "symbol"
        Me.Button187.UseVisualStyleBackColor = True
        '
        'Button188
        '
        resources.ApplyResources(Me.Button188, "Button188")
        Me.Button188.Name = "Button188"
        Me.Button188.TabStop = False
        Me.Button188.Tag = "symbol"
        Me.Button188.UseVisualStyleBackColor = True
        '
        'Button192
        '
        resources.ApplyResources(Me.Button192, "Button192")
        Me.Button192.Name = "Button192"
        Me.Button192.TabStop = False
        Me.Button192.Tag = "low"
        Me.Button192.UseVisualStyleBackColor = True
        '
        'Button195
        '
        resources.ApplyResources(Me.Button195, "Button195")
        Me.Button195.Name = "Button195"
        Me.Button195.TabStop = False
        Me.Button195.Tag = "low"
        Me.Button195.UseVisualStyleBackColor = True
        '
        'Button196
        '
        resources.ApplyResources(Me.Button196, "Button196")
        Me.Button196.Name = "Button196"
        Me.Button196.TabStop = False
        Me.Button196.Tag = "low"
        Me.Button196.UseVisualStyleBackColor = True
        '
        'Button198
        '
        resources.ApplyResources(Me.Button198, "Button198")
        Me.Button198.Name = "Button198"
        Me.Button198.TabStop = False
        Me.Button198.Tag = "low"
        Me.Button198.UseVisualStyleBackColor = True
        '
        'Button200
        '
        resources.ApplyResources(Me.Button200, "Button200")
        Me.Button200.Name = "Button200"
        Me.Button200.TabStop = False
        Me.Button200.Tag = "low"
        Me.Button200.UseVisualStyleBackColor = True
        '
        'Button207
        '
        resources.ApplyResources(Me.Button207, "Button207")
        Me.Button207.Name = "Button207"
        Me.Button207.TabStop = False
        Me.Button207.Tag = "low"
        Me.Button207.UseVisualStyleBackColor = True
        '
        'Button211
        '
        resources.ApplyResources(Me.Button211, "Button211")
        Me.Button211.Name = "Button211"
        Me.Button211.TabStop = False
        Me.Button211.Tag = "low"
        Me.Button211.UseVisualStyleBackColor = True
        '
        'Button215
        '
        resources.ApplyResources(Me.Button215, "Button215")
        Me.Button215.Name = "Button215"
        Me.Button215.TabStop = False
        Me.Button215.Tag = "low"
        Me.Button215.UseVisualStyleBackColor = True
        '
        'Button242
        '
        resources.ApplyResources(Me.Button242, "Button242")
        Me.Button242.Name = "Button242"
        Me.Button242.TabStop = False
        Me.Button242.Tag = "low"
        Me.Button242.UseVisualStyleBackColor = True
        '
        'tabSym
        '
        Me.tabSym.Controls.Add(Me.TabPage1)
        Me.tabSym.Controls.Add(Me.TabPage2)
        Me.tabSym.Controls.Add(Me.TabPage3)
        Me.tabSym.Controls.Add(Me.TabPage4)
        Me.tabSym.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.tabSym, "tabSym")
        Me.tabSym.Name = "tabSym"
        Me.tabSym.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.Button8)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button15)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.Button18)
        Me.TabPage1.Controls.Add(Me.Button17)
        Me.TabPage1.Controls.Add(Me.Button21)
        Me.TabPage1.Controls.Add(Me.Button19)
        Me.TabPage1.Controls.Add(Me.Button42)
        Me.TabPage1.Controls.Add(Me.Button40)
        Me.TabPage1.Controls.Add(Me.Button36)
        Me.TabPage1.Controls.Add(Me.Button35)
        Me.TabPage1.Controls.Add(Me.Button34)
        Me.TabPage1.Controls.Add(Me.Button33)
        Me.TabPage1.Controls.Add(Me.Button32)
        Me.TabPage1.Controls.Add(Me.Button105)
        Me.TabPage1.Controls.Add(Me.Button104)
        Me.TabPage1.Controls.Add(Me.Button103)
        Me.TabPage1.Controls.Add(Me.Button102)
        Me.TabPage1.Controls.Add(Me.Button101)
        Me.TabPage1.Controls.Add(Me.Button100)
        Me.TabPage1.Controls.Add(Me.Button99)
        Me.TabPage1.Controls.Add(Me.Button98)
        Me.TabPage1.Controls.Add(Me.Button97)
        Me.TabPage1.Controls.Add(Me.Button96)
        Me.TabPage1.Controls.Add(Me.Button95)
        Me.TabPage1.Controls.Add(Me.Button94)
        Me.TabPage1.Controls.Add(Me.Button93)
        Me.TabPage1.Controls.Add(Me.Button92)
        Me.TabPage1.Controls.Add(Me.Button91)
        Me.TabPage1.Controls.Add(Me.Button90)
        Me.TabPage1.Controls.Add(Me.Button88)
        Me.TabPage1.Controls.Add(Me.Button87)
        Me.TabPage1.Controls.Add(Me.Button86)
        Me.TabPage1.Controls.Add(Me.Button85)
        Me.TabPage1.Controls.Add(Me.Button84)
        Me.TabPage1.Controls.Add(Me.Button31)
        Me.TabPage1.Controls.Add(Me.Button30)
        Me.TabPage1.Controls.Add(Me.Button29)
        Me.TabPage1.Controls.Add(Me.Button28)
        Me.TabPage1.Controls.Add(Me.Button26)
        Me.TabPage1.Controls.Add(Me.Button64)
        Me.TabPage1.Controls.Add(Me.Button65)
        Me.TabPage1.Controls.Add(Me.Button66)
        Me.TabPage1.Controls.Add(Me.Button83)
        Me.TabPage1.Controls.Add(Me.Button67)
        Me.TabPage1.Controls.Add(Me.Button82)
        Me.TabPage1.Controls.Add(Me.Button68)
        Me.TabPage1.Controls.Add(Me.Button81)
        Me.TabPage1.Controls.Add(Me.Button69)
        Me.TabPage1.Controls.Add(Me.Button80)
        Me.TabPage1.Controls.Add(Me.Button70)
        Me.TabPage1.Controls.Add(Me.Button79)
        Me.TabPage1.Controls.Add(Me.Button78)
        Me.TabPage1.Controls.Add(Me.Button72)
        Me.TabPage1.Controls.Add(Me.Button77)
        Me.TabPage1.Controls.Add(Me.Button73)
        Me.TabPage1.Controls.Add(Me.Button76)
        Me.TabPage1.Controls.Add(Me.Button74)
        Me.TabPage1.Controls.Add(Me.Button75)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button166)
        Me.TabPage2.Controls.Add(Me.Button167)
        Me.TabPage2.Controls.Add(Me.Button168)
        Me.TabPage2.Controls.Add(Me.Button172)
        Me.TabPage2.Controls.Add(Me.Button173)
        Me.TabPage2.Controls.Add(Me.Button189)
        Me.TabPage2.Controls.Add(Me.Button190)
        Me.TabPage2.Controls.Add(Me.Button193)
        Me.TabPage2.Controls.Add(Me.Button141)
        Me.TabPage2.Controls.Add(Me.Button143)
        Me.TabPage2.Controls.Add(Me.Button25)
        Me.TabPage2.Controls.Add(Me.Button43)
        Me.TabPage2.Controls.Add(Me.Button45)
        Me.TabPage2.Controls.Add(Me.Button47)
        Me.TabPage2.Controls.Add(Me.Button51)
        Me.TabPage2.Controls.Add(Me.Button53)
        Me.TabPage2.Controls.Add(Me.Button89)
        Me.TabPage2.Controls.Add(Me.Button107)
        Me.TabPage2.Controls.Add(Me.Button113)
        Me.TabPage2.Controls.Add(Me.Button117)
        Me.TabPage2.Controls.Add(Me.Button133)
        Me.TabPage2.Controls.Add(Me.Button135)
        Me.TabPage2.Controls.Add(Me.Button139)
        Me.TabPage2.Controls.Add(Me.Button206)
        Me.TabPage2.Controls.Add(Me.Button212)
        Me.TabPage2.Controls.Add(Me.Button23)
        Me.TabPage2.Controls.Add(Me.Button24)
        Me.TabPage2.Controls.Add(Me.Button174)
        Me.TabPage2.Controls.Add(Me.Button410)
        Me.TabPage2.Controls.Add(Me.Button411)
        Me.TabPage2.Controls.Add(Me.Button412)
        Me.TabPage2.Controls.Add(Me.Button413)
        Me.TabPage2.Controls.Add(Me.Button414)
        Me.TabPage2.Controls.Add(Me.Button415)
        Me.TabPage2.Controls.Add(Me.Button416)
        Me.TabPage2.Controls.Add(Me.Button417)
        Me.TabPage2.Controls.Add(Me.Button418)
        Me.TabPage2.Controls.Add(Me.Button419)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.Button242)
        Me.TabPage2.Controls.Add(Me.Button192)
        Me.TabPage2.Controls.Add(Me.Button195)
        Me.TabPage2.Controls.Add(Me.Button196)
        Me.TabPage2.Controls.Add(Me.Button198)
        Me.TabPage2.Controls.Add(Me.Button200)
        Me.TabPage2.Controls.Add(Me.Button110)
        Me.TabPage2.Controls.Add(Me.Button112)
        Me.TabPage2.Controls.Add(Me.Button207)
        Me.TabPage2.Controls.Add(Me.Button114)
        Me.TabPage2.Controls.Add(Me.Button116)
        Me.TabPage2.Controls.Add(Me.Button211)
        Me.TabPage2.Controls.Add(Me.Button118)
        Me.TabPage2.Controls.Add(Me.Button119)
        Me.TabPage2.Controls.Add(Me.Button120)
        Me.TabPage2.Controls.Add(Me.Button215)
        Me.TabPage2.Controls.Add(Me.Button122)
        Me.TabPage2.Controls.Add(Me.Button132)
        Me.TabPage2.Controls.Add(Me.Button131)
        Me.TabPage2.Controls.Add(Me.Button123)
        Me.TabPage2.Controls.Add(Me.Button130)
        Me.TabPage2.Controls.Add(Me.Button129)
        Me.TabPage2.Controls.Add(Me.Button124)
        Me.TabPage2.Controls.Add(Me.Button128)
        Me.TabPage2.Controls.Add(Me.Button127)
        Me.TabPage2.Controls.Add(Me.Button125)
        Me.TabPage2.Controls.Add(Me.Button126)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button166
        '
        resources.ApplyResources(Me.Button166, "Button166")
        Me.Button166.Name = "Button166"
        Me.Button166.TabStop = False
        Me.Button166.Tag = "high"
        Me.Button166.UseVisualStyleBackColor = True
        '
        'Button167
        '
        resources.ApplyResources(Me.Button167, "Button167")
        Me.Button167.Name = "Button167"
        Me.Button167.TabStop = False
        Me.Button167.Tag = "high"
        Me.Button167.UseVisualStyleBackColor = True
        '
        'Button168
        '
        resources.ApplyResources(Me.Button168, "Button168")
        Me.Button168.Name = "Button168"
        Me.Button168.TabStop = False
        Me.Button168.Tag = "high"
        Me.Button168.UseVisualStyleBackColor = True
        '
        'Button172
        '
        resources.ApplyResources(Me.Button172, "Button172")
        Me.Button172.Name = "Button172"
        Me.Button172.TabStop = False
        Me.Button172.Tag = "high"
        Me.Button172.UseVisualStyleBackColor = True
        '
        'Button173
        '
        resources.ApplyResources(Me.Button173, "Button173")
        Me.Button173.Name = "Button173"
        Me.Button173.TabStop = False
        Me.Button173.Tag = "high"
        Me.Button173.UseVisualStyleBackColor = True
        '
        'Button189
        '
        resources.ApplyResources(Me.Button189, "Button189")
        Me.Button189.Name = "Button189"
        Me.Button189.TabStop = False
        Me.Button189.Tag = "high"
        Me.Button189.UseVisualStyleBackColor = True
        '
        'Button190
        '
        resources.ApplyResources(Me.Button190, "Button190")
        Me.Button190.Name = "Button190"
        Me.Button190.TabStop = False
        Me.Button190.Tag = "high"
        Me.Button190.UseVisualStyleBackColor = True
        '
        'Button193
        '
        resources.ApplyResources(Me.Button193, "Button193")
        Me.Button193.Name = "Button193"
        Me.Button193.TabStop = False
        Me.Button193.Tag = "high"
        Me.Button193.UseVisualStyleBackColor = True
        '
        'Button141
        '
        resources.ApplyResources(Me.Button141, "Button141")
        Me.Button141.Name = "Button141"
        Me.Button141.TabStop = False
        Me.Button141.Tag = "high"
        Me.Button141.UseVisualStyleBackColor = True
        '
        'Button143
        '
        resources.ApplyResources(Me.Button143, "Button143")
        Me.Button143.Name = "Button143"
        Me.Button143.TabStop = False
        Me.Button143.Tag = "high"
        Me.Button143.UseVisualStyleBackColor = True
        '
        'Button25
        '
        resources.ApplyResources(Me.Button25, "Button25")
        Me.Button25.Name = "Button25"
        Me.Button25.TabStop = False
        Me.Button25.Tag = "high"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button43
        '
        resources.ApplyResources(Me.Button43, "Button43")
        Me.Button43.Name = "Button43"
        Me.Button43.TabStop = False
        Me.Button43.Tag = "high"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button45
        '
        resources.ApplyResources(Me.Button45, "Button45")
        Me.Button45.Name = "Button45"
        Me.Button45.TabStop = False
        Me.Button45.Tag = "high"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button47
        '
        resources.ApplyResources(Me.Button47, "Button47")
        Me.Button47.Name = "Button47"
        Me.Button47.TabStop = False
        Me.Button47.Tag = "high"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button51
        '
        resources.ApplyResources(Me.Button51, "Button51")
        Me.Button51.Name = "Button51"
        Me.Button51.TabStop = False
        Me.Button51.Tag = "high"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button53
        '
        resources.ApplyResources(Me.Button53, "Button53")
        Me.Button53.Name = "Button53"
        Me.Button53.TabStop = False
        Me.Button53.Tag = "high"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button89
        '
        resources.ApplyResources(Me.Button89, "Button89")
        Me.Button89.Name = "Button89"
        Me.Button89.TabStop = False
        Me.Button89.Tag = "high"
        Me.Button89.UseVisualStyleBackColor = True
        '
        'Button107
        '
        resources.ApplyResources(Me.Button107, "Button107")
        Me.Button107.Name = "Button107"
        Me.Button107.TabStop = False
        Me.Button107.Tag = "high"
        Me.Button107.UseVisualStyleBackColor = True
        '
        'Button113
        '
        resources.ApplyResources(Me.Button113, "Button113")
        Me.Button113.Name = "Button113"
        Me.Button113.TabStop = False
        Me.Button113.Tag = "high"
        Me.Button113.UseVisualStyleBackColor = True
        '
        'Button117
        '
        resources.ApplyResources(Me.Button117, "Button117")
        Me.Button117.Name = "Button117"
        Me.Button117.TabStop = False
        Me.Button117.Tag = "high"
        Me.Button117.UseVisualStyleBackColor = True
        '
        'Button133
        '
        resources.ApplyResources(Me.Button133, "Button133")
        Me.Button133.Name = "Button133"
        Me.Button133.TabStop = False
        Me.Button133.Tag = "high"
        Me.Button133.UseVisualStyleBackColor = True
        '
        'Button135
        '
        resources.ApplyResources(Me.Button135, "Button135")
        Me.Button135.Name = "Button135"
        Me.Button135.TabStop = False
        Me.Button135.Tag = "high"
        Me.Button135.UseVisualStyleBackColor = True
        '
        'Button139
        '
        resources.ApplyResources(Me.Button139, "Button139")
        Me.Button139.Name = "Button139"
        Me.Button139.TabStop = False
        Me.Button139.Tag = "high"
        Me.Button139.UseVisualStyleBackColor = True
        '
        'Button206
        '
        resources.ApplyResources(Me.Button206, "Button206")
        Me.Button206.Name = "Button206"
        Me.Button206.TabStop = False
        Me.Button206.Tag = "high"
        Me.Button206.UseVisualStyleBackColor = True
        '
        'Button212
        '
        resources.ApplyResources(Me.Button212, "Button212")
        Me.Button212.Name = "Button212"
        Me.Button212.TabStop = False
        Me.Button212.Tag = "high"
        Me.Button212.UseVisualStyleBackColor = True
        '
        'Button23
        '
        resources.ApplyResources(Me.Button23, "Button23")
        Me.Button23.Name = "Button23"
        Me.Button23.TabStop = False
        Me.Button23.Tag = "high"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        resources.ApplyResources(Me.Button24, "Button24")
        Me.Button24.Name = "Button24"
        Me.Button24.TabStop = False
        Me.Button24.Tag = "high"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button174
        '
        resources.ApplyResources(Me.Button174, "Button174")
        Me.Button174.Name = "Button174"
        Me.Button174.TabStop = False
        Me.Button174.Tag = "high"
        Me.Button174.UseVisualStyleBackColor = True
        '
        'Button410
        '
        resources.ApplyResources(Me.Button410, "Button410")
        Me.Button410.Name = "Button410"
        Me.Button410.TabStop = False
        Me.Button410.Tag = "high"
        Me.Button410.UseVisualStyleBackColor = True
        '
        'Button411
        '
        resources.ApplyResources(Me.Button411, "Button411")
        Me.Button411.Name = "Button411"
        Me.Button411.TabStop = False
        Me.Button411.Tag = "high"
        Me.Button411.UseVisualStyleBackColor = True
        '
        'Button412
        '
        resources.ApplyResources(Me.Button412, "Button412")
        Me.Button412.Name = "Button412"
        Me.Button412.TabStop = False
        Me.Button412.Tag = "high"
        Me.Button412.UseVisualStyleBackColor = True
        '
        'Button413
        '
        resources.ApplyResources(Me.Button413, "Button413")
        Me.Button413.Name = "Button413"
        Me.Button413.TabStop = False
        Me.Button413.Tag = "high"
        Me.Button413.UseVisualStyleBackColor = True
        '
        'Button414
        '
        resources.ApplyResources(Me.Button414, "Button414")
        Me.Button414.Name = "Button414"
        Me.Button414.TabStop = False
        Me.Button414.Tag = "high"
        Me.Button414.UseVisualStyleBackColor = True
        '
        'Button415
        '
        resources.ApplyResources(Me.Button415, "Button415")
        Me.Button415.Name = "Button415"
        Me.Button415.TabStop = False
        Me.Button415.Tag = "high"
        Me.Button415.UseVisualStyleBackColor = True
        '
        'Button416
        '
        resources.ApplyResources(Me.Button416, "Button416")
        Me.Button416.Name = "Button416"
        Me.Button416.TabStop = False
        Me.Button416.Tag = "high"
        Me.Button416.UseVisualStyleBackColor = True
        '
        'Button417
        '
        resources.ApplyResources(Me.Button417, "Button417")
        Me.Button417.Name = "Button417"
        Me.Button417.TabStop = False
        Me.Button417.Tag = "high"
        Me.Button417.UseVisualStyleBackColor = True
        '
        'Button418
        '
        resources.ApplyResources(Me.Button418, "Button418")
        Me.Button418.Name = "Button418"
        Me.Button418.TabStop = False
        Me.Button418.Tag = "high"
        Me.Button418.UseVisualStyleBackColor = True
        '
        'Button419
        '
        resources.ApplyResources(Me.Button419, "Button419")
        Me.Button419.Name = "Button419"
        Me.Button419.TabStop = False
        Me.Button419.Tag = "high"
        Me.Button419.UseVisualStyleBackColor = True
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.Tag = "low"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button20)
        Me.TabPage3.Controls.Add(Me.Button37)
        Me.TabPage3.Controls.Add(Me.Button228)
        Me.TabPage3.Controls.Add(Me.Button229)
        Me.TabPage3.Controls.Add(Me.Button876)
        Me.TabPage3.Controls.Add(Me.Button875)
        Me.TabPage3.Controls.Add(Me.Button446)
        Me.TabPage3.Controls.Add(Me.Button286)
        Me.TabPage3.Controls.Add(Me.Button276)
        Me.TabPage3.Controls.Add(Me.Button277)
        Me.TabPage3.Controls.Add(Me.Button278)
        Me.TabPage3.Controls.Add(Me.Button243)
        Me.TabPage3.Controls.Add(Me.Button806)
        Me.TabPage3.Controls.Add(Me.Button815)
        Me.TabPage3.Controls.Add(Me.Button814)
        Me.TabPage3.Controls.Add(Me.Button804)
        Me.TabPage3.Controls.Add(Me.Button288)
        Me.TabPage3.Controls.Add(Me.Button287)
        Me.TabPage3.Controls.Add(Me.Button258)
        Me.TabPage3.Controls.Add(Me.Button975)
        Me.TabPage3.Controls.Add(Me.Button976)
        Me.TabPage3.Controls.Add(Me.Button977)
        Me.TabPage3.Controls.Add(Me.Button973)
        Me.TabPage3.Controls.Add(Me.Button872)
        Me.TabPage3.Controls.Add(Me.Button869)
        Me.TabPage3.Controls.Add(Me.Button868)
        Me.TabPage3.Controls.Add(Me.Button819)
        Me.TabPage3.Controls.Add(Me.Button256)
        Me.TabPage3.Controls.Add(Me.Button257)
        Me.TabPage3.Controls.Add(Me.Button252)
        Me.TabPage3.Controls.Add(Me.Button253)
        Me.TabPage3.Controls.Add(Me.Button254)
        Me.TabPage3.Controls.Add(Me.Button251)
        Me.TabPage3.Controls.Add(Me.Button248)
        Me.TabPage3.Controls.Add(Me.Button249)
        Me.TabPage3.Controls.Add(Me.Button244)
        Me.TabPage3.Controls.Add(Me.Button245)
        Me.TabPage3.Controls.Add(Me.Button246)
        Me.TabPage3.Controls.Add(Me.Button247)
        Me.TabPage3.Controls.Add(Me.Button470)
        Me.TabPage3.Controls.Add(Me.Button471)
        Me.TabPage3.Controls.Add(Me.Button472)
        Me.TabPage3.Controls.Add(Me.Button473)
        Me.TabPage3.Controls.Add(Me.Button474)
        Me.TabPage3.Controls.Add(Me.Button475)
        Me.TabPage3.Controls.Add(Me.Button476)
        Me.TabPage3.Controls.Add(Me.Button477)
        Me.TabPage3.Controls.Add(Me.Button478)
        Me.TabPage3.Controls.Add(Me.Button479)
        Me.TabPage3.Controls.Add(Me.Button480)
        Me.TabPage3.Controls.Add(Me.Button481)
        Me.TabPage3.Controls.Add(Me.Button482)
        Me.TabPage3.Controls.Add(Me.Button483)
        Me.TabPage3.Controls.Add(Me.Button484)
        Me.TabPage3.Controls.Add(Me.Button485)
        Me.TabPage3.Controls.Add(Me.Button486)
        Me.TabPage3.Controls.Add(Me.Button487)
        Me.TabPage3.Controls.Add(Me.Button488)
        Me.TabPage3.Controls.Add(Me.Button489)
        Me.TabPage3.Controls.Add(Me.Button490)
        Me.TabPage3.Controls.Add(Me.Button491)
        Me.TabPage3.Controls.Add(Me.Button492)
        Me.TabPage3.Controls.Add(Me.Button493)
        Me.TabPage3.Controls.Add(Me.Button494)
        Me.TabPage3.Controls.Add(Me.Button495)
        Me.TabPage3.Controls.Add(Me.Button496)
        Me.TabPage3.Controls.Add(Me.Button443)
        Me.TabPage3.Controls.Add(Me.Button444)
        Me.TabPage3.Controls.Add(Me.Button445)
        Me.TabPage3.Controls.Add(Me.Button447)
        Me.TabPage3.Controls.Add(Me.Button448)
        Me.TabPage3.Controls.Add(Me.Button449)
        Me.TabPage3.Controls.Add(Me.Button450)
        Me.TabPage3.Controls.Add(Me.Button451)
        Me.TabPage3.Controls.Add(Me.Button453)
        Me.TabPage3.Controls.Add(Me.Button454)
        Me.TabPage3.Controls.Add(Me.Button455)
        Me.TabPage3.Controls.Add(Me.Button456)
        Me.TabPage3.Controls.Add(Me.Button457)
        Me.TabPage3.Controls.Add(Me.Button458)
        Me.TabPage3.Controls.Add(Me.Button459)
        Me.TabPage3.Controls.Add(Me.Button460)
        Me.TabPage3.Controls.Add(Me.Button461)
        Me.TabPage3.Controls.Add(Me.Button462)
        Me.TabPage3.Controls.Add(Me.Button463)
        Me.TabPage3.Controls.Add(Me.Button464)
        Me.TabPage3.Controls.Add(Me.Button465)
        Me.TabPage3.Controls.Add(Me.Button466)
        Me.TabPage3.Controls.Add(Me.Button467)
        Me.TabPage3.Controls.Add(Me.Button468)
        Me.TabPage3.Controls.Add(Me.Button469)
        Me.TabPage3.Controls.Add(Me.Button439)
        Me.TabPage3.Controls.Add(Me.Button441)
        Me.TabPage3.Controls.Add(Me.Button442)
        Me.TabPage3.Controls.Add(Me.Button438)
        Me.TabPage3.Controls.Add(Me.Button161)
        Me.TabPage3.Controls.Add(Me.Button309)
        Me.TabPage3.Controls.Add(Me.Button159)
        Me.TabPage3.Controls.Add(Me.Button158)
        Me.TabPage3.Controls.Add(Me.Button157)
        Me.TabPage3.Controls.Add(Me.Button156)
        Me.TabPage3.Controls.Add(Me.Button155)
        Me.TabPage3.Controls.Add(Me.Button154)
        Me.TabPage3.Controls.Add(Me.Button153)
        Me.TabPage3.Controls.Add(Me.Button152)
        Me.TabPage3.Controls.Add(Me.Button151)
        Me.TabPage3.Controls.Add(Me.Button150)
        Me.TabPage3.Controls.Add(Me.Button149)
        Me.TabPage3.Controls.Add(Me.Button175)
        Me.TabPage3.Controls.Add(Me.Button148)
        Me.TabPage3.Controls.Add(Me.Button176)
        Me.TabPage3.Controls.Add(Me.Button147)
        Me.TabPage3.Controls.Add(Me.Button177)
        Me.TabPage3.Controls.Add(Me.Button146)
        Me.TabPage3.Controls.Add(Me.Button178)
        Me.TabPage3.Controls.Add(Me.Button145)
        Me.TabPage3.Controls.Add(Me.Button179)
        Me.TabPage3.Controls.Add(Me.Button144)
        Me.TabPage3.Controls.Add(Me.Button180)
        Me.TabPage3.Controls.Add(Me.Button181)
        Me.TabPage3.Controls.Add(Me.Button182)
        Me.TabPage3.Controls.Add(Me.Button183)
        Me.TabPage3.Controls.Add(Me.Button184)
        Me.TabPage3.Controls.Add(Me.Button185)
        Me.TabPage3.Controls.Add(Me.Button186)
        Me.TabPage3.Controls.Add(Me.Button137)
        Me.TabPage3.Controls.Add(Me.Button187)
        Me.TabPage3.Controls.Add(Me.Button136)
        Me.TabPage3.Controls.Add(Me.Button188)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button228
        '
        resources.ApplyResources(Me.Button228, "Button228")
        Me.Button228.Name = "Button228"
        Me.Button228.TabStop = False
        Me.Button228.Tag = "high"
        Me.Button228.UseVisualStyleBackColor = True
        '
        'Button229
        '
        resources.ApplyResources(Me.Button229, "Button229")
        Me.Button229.Name = "Button229"
        Me.Button229.TabStop = False
        Me.Button229.Tag = "high"
        Me.Button229.UseVisualStyleBackColor = True
        '
        'Button876
        '
        resources.ApplyResources(Me.Button876, "Button876")
        Me.Button876.Name = "Button876"
        Me.Button876.TabStop = False
        Me.Button876.Tag = "high"
        Me.Button876.UseVisualStyleBackColor = True
        '
        'Button875
        '
        resources.ApplyResources(Me.Button875, "Button875")
        Me.Button875.Name = "Button875"
        Me.Button875.TabStop = False
        Me.Button875.Tag = "high"
        Me.Button875.UseVisualStyleBackColor = True
        '
        'Button286
        '
        resources.ApplyResources(Me.Button286, "Button286")
        Me.Button286.Name = "Button286"
        Me.Button286.TabStop = False
        Me.Button286.Tag = "high"
        Me.Button286.UseVisualStyleBackColor = True
        '
        'Button276
        '
        resources.ApplyResources(Me.Button276, "Button276")
        Me.Button276.Name = "Button276"
        Me.Button276.TabStop = False
        Me.Button276.Tag = "high"
        Me.Button276.UseVisualStyleBackColor = True
        '
        'Button277
        '
        resources.ApplyResources(Me.Button277, "Button277")
        Me.Button277.Name = "Button277"
        Me.Button277.TabStop = False
        Me.Button277.Tag = "high"
        Me.Button277.UseVisualStyleBackColor = True
        '
        'Button278
        '
        resources.ApplyResources(Me.Button278, "Button278")
        Me.Button278.Name = "Button278"
        Me.Button278.TabStop = False
        Me.Button278.Tag = "high"
        Me.Button278.UseVisualStyleBackColor = True
        '
        'Button243
        '
        resources.ApplyResources(Me.Button243, "Button243")
        Me.Button243.Name = "Button243"
        Me.Button243.TabStop = False
        Me.Button243.Tag = "high"
        Me.Button243.UseVisualStyleBackColor = True
        '
        'Button806
        '
        resources.ApplyResources(Me.Button806, "Button806")
        Me.Button806.Name = "Button806"
        Me.Button806.TabStop = False
        Me.Button806.Tag = "high"
        Me.Button806.UseVisualStyleBackColor = True
        '
        'Button815
        '
        resources.ApplyResources(Me.Button815, "Button815")
        Me.Button815.Name = "Button815"
        Me.Button815.TabStop = False
        Me.Button815.Tag = "high"
        Me.Button815.UseVisualStyleBackColor = True
        '
        'Button814
        '
        resources.ApplyResources(Me.Button814, "Button814")
        Me.Button814.Name = "Button814"
        Me.Button814.TabStop = False
        Me.Button814.Tag = "high"
        Me.Button814.UseVisualStyleBackColor = True
        '
        'Button804
        '
        resources.ApplyResources(Me.Button804, "Button804")
        Me.Button804.Name = "Button804"
        Me.Button804.TabStop = False
        Me.Button804.Tag = "high"
        Me.Button804.UseVisualStyleBackColor = True
        '
        'Button288
        '
        resources.ApplyResources(Me.Button288, "Button288")
        Me.Button288.Name = "Button288"
        Me.Button288.TabStop = False
        Me.Button288.Tag = "high"
        Me.Button288.UseVisualStyleBackColor = True
        '
        'Button287
        '
        resources.ApplyResources(Me.Button287, "Button287")
        Me.Button287.Name = "Button287"
        Me.Button287.TabStop = False
        Me.Button287.Tag = "high"
        Me.Button287.UseVisualStyleBackColor = True
        '
        'Button258
        '
        resources.ApplyResources(Me.Button258, "Button258")
        Me.Button258.Name = "Button258"
        Me.Button258.TabStop = False
        Me.Button258.Tag = "high"
        Me.Button258.UseVisualStyleBackColor = True
        '
        'Button975
        '
        resources.ApplyResources(Me.Button975, "Button975")
        Me.Button975.Name = "Button975"
        Me.Button975.TabStop = False
        Me.Button975.Tag = "high"
        Me.Button975.UseVisualStyleBackColor = True
        '
        'Button976
        '
        resources.ApplyResources(Me.Button976, "Button976")
        Me.Button976.Name = "Button976"
        Me.Button976.TabStop = False
        Me.Button976.Tag = "high"
        Me.Button976.UseVisualStyleBackColor = True
        '
        'Button977
        '
        resources.ApplyResources(Me.Button977, "Button977")
        Me.Button977.Name = "Button977"
        Me.Button977.TabStop = False
        Me.Button977.Tag = "high"
        Me.Button977.UseVisualStyleBackColor = True
        '
        'Button973
        '
        resources.ApplyResources(Me.Button973, "Button973")
        Me.Button973.Name = "Button973"
        Me.Button973.TabStop = False
        Me.Button973.Tag = "high"
        Me.Button973.UseVisualStyleBackColor = True
        '
        'Button872
        '
        resources.ApplyResources(Me.Button872, "Button872")
        Me.Button872.Name = "Button872"
        Me.Button872.TabStop = False
        Me.Button872.Tag = "high"
        Me.Button872.UseVisualStyleBackColor = True
        '
        'Button869
        '
        resources.ApplyResources(Me.Button869, "Button869")
        Me.Button869.Name = "Button869"
        Me.Button869.TabStop = False
        Me.Button869.Tag = "high"
        Me.Button869.UseVisualStyleBackColor = True
        '
        'Button868
        '
        resources.ApplyResources(Me.Button868, "Button868")
        Me.Button868.Name = "Button868"
        Me.Button868.TabStop = False
        Me.Button868.Tag = "high"
        Me.Button868.UseVisualStyleBackColor = True
        '
        'Button819
        '
        resources.ApplyResources(Me.Button819, "Button819")
        Me.Button819.Name = "Button819"
        Me.Button819.TabStop = False
        Me.Button819.Tag = "high"
        Me.Button819.UseVisualStyleBackColor = True
        '
        'Button256
        '
        resources.ApplyResources(Me.Button256, "Button256")
        Me.Button256.Name = "Button256"
        Me.Button256.TabStop = False
        Me.Button256.Tag = "high"
        Me.Button256.UseVisualStyleBackColor = True
        '
        'Button257
        '
        resources.ApplyResources(Me.Button257, "Button257")
        Me.Button257.Name = "Button257"
        Me.Button257.TabStop = False
        Me.Button257.Tag = "high"
        Me.Button257.UseVisualStyleBackColor = True
        '
        'Button252
        '
        resources.ApplyResources(Me.Button252, "Button252")
        Me.Button252.Name = "Button252"
        Me.Button252.TabStop = False
        Me.Button252.Tag = "high"
        Me.Button252.UseVisualStyleBackColor = True
        '
        'Button253
        '
        resources.ApplyResources(Me.Button253, "Button253")
        Me.Button253.Name = "Button253"
        Me.Button253.TabStop = False
        Me.Button253.Tag = "high"
        Me.Button253.UseVisualStyleBackColor = True
        '
        'Button254
        '
        resources.ApplyResources(Me.Button254, "Button254")
        Me.Button254.Name = "Button254"
        Me.Button254.TabStop = False
        Me.Button254.Tag = "high"
        Me.Button254.UseVisualStyleBackColor = True
        '
        'Button251
        '
        resources.ApplyResources(Me.Button251, "Button251")
        Me.Button251.Name = "Button251"
        Me.Button251.TabStop = False
        Me.Button251.Tag = "high"
        Me.Button251.UseVisualStyleBackColor = True
        '
        'Button248
        '
        resources.ApplyResources(Me.Button248, "Button248")
        Me.Button248.Name = "Button248"
        Me.Button248.TabStop = False
        Me.Button248.Tag = "high"
        Me.Button248.UseVisualStyleBackColor = True
        '
        'Button249
        '
        resources.ApplyResources(Me.Button249, "Button249")
        Me.Button249.Name = "Button249"
        Me.Button249.TabStop = False
        Me.Button249.Tag = "high"
        Me.Button249.UseVisualStyleBackColor = True
        '
        'Button244
        '
        resources.ApplyResources(Me.Button244, "Button244")
        Me.Button244.Name = "Button244"
        Me.Button244.TabStop = False
        Me.Button244.Tag = "high"
        Me.Button244.UseVisualStyleBackColor = True
        '
        'Button245
        '
        resources.ApplyResources(Me.Button245, "Button245")
        Me.Button245.Name = "Button245"
        Me.Button245.TabStop = False
        Me.Button245.Tag = "high"
        Me.Button245.UseVisualStyleBackColor = True
        '
        'Button246
        '
        resources.ApplyResources(Me.Button246, "Button246")
        Me.Button246.Name = "Button246"
        Me.Button246.TabStop = False
        Me.Button246.Tag = "high"
        Me.Button246.UseVisualStyleBackColor = True
        '
        'Button247
        '
        resources.ApplyResources(Me.Button247, "Button247")
        Me.Button247.Name = "Button247"
        Me.Button247.TabStop = False
        Me.Button247.Tag = "high"
        Me.Button247.UseVisualStyleBackColor = True
        '
        'Button470
        '
        resources.ApplyResources(Me.Button470, "Button470")
        Me.Button470.Name = "Button470"
        Me.Button470.TabStop = False
        Me.Button470.Tag = "symbol"
        Me.Button470.UseVisualStyleBackColor = True
        '
        'Button471
        '
        resources.ApplyResources(Me.Button471, "Button471")
        Me.Button471.Name = "Button471"
        Me.Button471.TabStop = False
        Me.Button471.Tag = "symbol"
        Me.Button471.UseVisualStyleBackColor = True
        '
        'Button472
        '
        resources.ApplyResources(Me.Button472, "Button472")
        Me.Button472.Name = "Button472"
        Me.Button472.TabStop = False
        Me.Button472.Tag = "symbol"
        Me.Button472.UseVisualStyleBackColor = True
        '
        'Button473
        '
        resources.ApplyResources(Me.Button473, "Button473")
        Me.Button473.Name = "Button473"
        Me.Button473.TabStop = False
        Me.Button473.Tag = "symbol"
        Me.Button473.UseVisualStyleBackColor = True
        '
        'Button474
        '
        resources.ApplyResources(Me.Button474, "Button474")
        Me.Button474.Name = "Button474"
        Me.Button474.TabStop = False
        Me.Button474.Tag = "symbol"
        Me.Button474.UseVisualStyleBackColor = True
        '
        'Button475
        '
        resources.ApplyResources(Me.Button475, "Button475")
        Me.Button475.Name = "Button475"
        Me.Button475.TabStop = False
        Me.Button475.Tag = "symbol"
        Me.Button475.UseVisualStyleBackColor = True
        '
        'Button476
        '
        resources.ApplyResources(Me.Button476, "Button476")
        Me.Button476.Name = "Button476"
        Me.Button476.TabStop = False
        Me.Button476.Tag = "symbol"
        Me.Button476.UseVisualStyleBackColor = True
        '
        'Button477
        '
        resources.ApplyResources(Me.Button477, "Button477")
        Me.Button477.Name = "Button477"
        Me.Button477.TabStop = False
        Me.Button477.Tag = "symbol"
        Me.Button477.UseVisualStyleBackColor = True
        '
        'Button478
        '
        resources.ApplyResources(Me.Button478, "Button478")
        Me.Button478.Name = "Button478"
        Me.Button478.TabStop = False
        Me.Button478.Tag = "symbol"
        Me.Button478.UseVisualStyleBackColor = True
        '
        'Button479
        '
        resources.ApplyResources(Me.Button479, "Button479")
        Me.Button479.Name = "Button479"
        Me.Button479.TabStop = False
        Me.Button479.Tag = "symbol"
        Me.Button479.UseVisualStyleBackColor = True
        '
        'Button480
        '
        resources.ApplyResources(Me.Button480, "Button480")
        Me.Button480.Name = "Button480"
        Me.Button480.TabStop = False
        Me.Button480.Tag = "symbol"
        Me.Button480.UseVisualStyleBackColor = True
        '
        'Button481
        '
        resources.ApplyResources(Me.Button481, "Button481")
        Me.Button481.Name = "Button481"
        Me.Button481.TabStop = False
        Me.Button481.Tag = "symbol"
        Me.Button481.UseVisualStyleBackColor = True
        '
        'Button482
        '
        resources.ApplyResources(Me.Button482, "Button482")
        Me.Button482.Name = "Button482"
        Me.Button482.TabStop = False
        Me.Button482.Tag = "symbol"
        Me.Button482.UseVisualStyleBackColor = True
        '
        'Button483
        '
        resources.ApplyResources(Me.Button483, "Button483")
        Me.Button483.Name = "Button483"
        Me.Button483.TabStop = False
        Me.Button483.Tag = "symbol"
        Me.Button483.UseVisualStyleBackColor = True
        '
        'Button484
        '
        resources.ApplyResources(Me.Button484, "Button484")
        Me.Button484.Name = "Button484"
        Me.Button484.TabStop = False
        Me.Button484.Tag = "symbol"
        Me.Button484.UseVisualStyleBackColor = True
        '
        'Button485
        '
        resources.ApplyResources(Me.Button485, "Button485")
        Me.Button485.Name = "Button485"
        Me.Button485.TabStop = False
        Me.Button485.Tag = "symbol"
        Me.Button485.UseVisualStyleBackColor = True
        '
        'Button486
        '
        resources.ApplyResources(Me.Button486, "Button486")
        Me.Button486.Name = "Button486"
        Me.Button486.TabStop = False
        Me.Button486.Tag = "symbol"
        Me.Button486.UseVisualStyleBackColor = True
        '
        'Button487
        '
        resources.ApplyResources(Me.Button487, "Button487")
        Me.Button487.Name = "Button487"
        Me.Button487.TabStop = False
        Me.Button487.Tag = "symbol"
        Me.Button487.UseVisualStyleBackColor = True
        '
        'Button488
        '
        resources.ApplyResources(Me.Button488, "Button488")
        Me.Button488.Name = "Button488"
        Me.Button488.TabStop = False
        Me.Button488.Tag = "symbol"
        Me.Button488.UseVisualStyleBackColor = True
        '
        'Button489
        '
        resources.ApplyResources(Me.Button489, "Button489")
        Me.Button489.Name = "Button489"
        Me.Button489.TabStop = False
        Me.Button489.Tag = "symbol"
        Me.Button489.UseVisualStyleBackColor = True
        '
        'Button490
        '
        resources.ApplyResources(Me.Button490, "Button490")
        Me.Button490.Name = "Button490"
        Me.Button490.TabStop = False
        Me.Button490.Tag = "symbol"
        Me.Button490.UseVisualStyleBackColor = True
        '
        'Button491
        '
        resources.ApplyResources(Me.Button491, "Button491")
        Me.Button491.Name = "Button491"
        Me.Button491.TabStop = False
        Me.Button491.Tag = "symbol"
        Me.Button491.UseVisualStyleBackColor = True
        '
        'Button492
        '
        resources.ApplyResources(Me.Button492, "Button492")
        Me.Button492.Name = "Button492"
        Me.Button492.TabStop = False
        Me.Button492.Tag = "symbol"
        Me.Button492.UseVisualStyleBackColor = True
        '
        'Button493
        '
        resources.ApplyResources(Me.Button493, "Button493")
        Me.Button493.Name = "Button493"
        Me.Button493.TabStop = False
        Me.Button493.Tag = "symbol"
        Me.Button493.UseVisualStyleBackColor = True
        '
        'Button494
        '
        resources.ApplyResources(Me.Button494, "Button494")
        Me.Button494.Name = "Button494"
        Me.Button494.TabStop = False
        Me.Button494.Tag = "symbol"
        Me.Button494.UseVisualStyleBackColor = True
        '
        'Button495
        '
        resources.ApplyResources(Me.Button495, "Button495")
        Me.Button495.Name = "Button495"
        Me.Button495.TabStop = False
        Me.Button495.Tag = "symbol"
        Me.Button495.UseVisualStyleBackColor = True
        '
        'Button496
        '
        resources.ApplyResources(Me.Button496, "Button496")
        Me.Button496.Name = "Button496"
        Me.Button496.TabStop = False
        Me.Button496.Tag = "symbol"
        Me.Button496.UseVisualStyleBackColor = True
        '
        'Button443
        '
        resources.ApplyResources(Me.Button443, "Button443")
        Me.Button443.Name = "Button443"
        Me.Button443.TabStop = False
        Me.Button443.Tag = "symbol"
        Me.Button443.UseVisualStyleBackColor = True
        '
        'Button444
        '
        resources.ApplyResources(Me.Button444, "Button444")
        Me.Button444.Name = "Button444"
        Me.Button444.TabStop = False
        Me.Button444.Tag = "symbol"
        Me.Button444.UseVisualStyleBackColor = True
        '
        'Button445
        '
        resources.ApplyResources(Me.Button445, "Button445")
        Me.Button445.Name = "Button445"
        Me.Button445.TabStop = False
        Me.Button445.Tag = "symbol"
        Me.Button445.UseVisualStyleBackColor = True
        '
        'Button446
        '
        resources.ApplyResources(Me.Button446, "Button446")
        Me.Button446.Name = "Button446"
        Me.Button446.TabStop = False
        Me.Button446.Tag = "symbol"
        Me.Button446.UseVisualStyleBackColor = True
        '
        'Button447
        '
        resources.ApplyResources(Me.Button447, "Button447")
        Me.Button447.Name = "Button447"
        Me.Button447.TabStop = False
        Me.Button447.Tag = "symbol"
        Me.Button447.UseVisualStyleBackColor = True
        '
        'Button448
        '
        resources.ApplyResources(Me.Button448, "Button448")
        Me.Button448.Name = "Button448"
        Me.Button448.TabStop = False
        Me.Button448.Tag = "symbol"
        Me.Button448.UseVisualStyleBackColor = True
        '
        'Button449
        '
        resources.ApplyResources(Me.Button449, "Button449")
        Me.Button449.Name = "Button449"
        Me.Button449.TabStop = False
        Me.Button449.Tag = "symbol"
        Me.Button449.UseVisualStyleBackColor = True
        '
        'Button450
        '
        resources.ApplyResources(Me.Button450, "Button450")
        Me.Button450.Name = "Button450"
        Me.Button450.TabStop = False
        Me.Button450.Tag = "symbol"
        Me.Button450.UseVisualStyleBackColor = True
        '
        'Button451
        '
        resources.ApplyResources(Me.Button451, "Button451")
        Me.Button451.Name = "Button451"
        Me.Button451.TabStop = False
        Me.Button451.Tag = "symbol"
        Me.Button451.UseVisualStyleBackColor = True
        '
        'Button453
        '
        resources.ApplyResources(Me.Button453, "Button453")
        Me.Button453.Name = "Button453"
        Me.Button453.TabStop = False
        Me.Button453.Tag = "symbol"
        Me.Button453.UseVisualStyleBackColor = True
        '
        'Button454
        '
        resources.ApplyResources(Me.Button454, "Button454")
        Me.Button454.Name = "Button454"
        Me.Button454.TabStop = False
        Me.Button454.Tag = "symbol"
        Me.Button454.UseVisualStyleBackColor = True
        '
        'Button455
        '
        resources.ApplyResources(Me.Button455, "Button455")
        Me.Button455.Name = "Button455"
        Me.Button455.TabStop = False
        Me.Button455.Tag = "symbol"
        Me.Button455.UseVisualStyleBackColor = True
        '
        'Button456
        '
        resources.ApplyResources(Me.Button456, "Button456")
        Me.Button456.Name = "Button456"
        Me.Button456.TabStop = False
        Me.Button456.Tag = "symbol"
        Me.Button456.UseVisualStyleBackColor = True
        '
        'Button457
        '
        resources.ApplyResources(Me.Button457, "Button457")
        Me.Button457.Name = "Button457"
        Me.Button457.TabStop = False
        Me.Button457.Tag = "symbol"
        Me.Button457.UseVisualStyleBackColor = True
        '
        'Button458
        '
        resources.ApplyResources(Me.Button458, "Button458")
        Me.Button458.Name = "Button458"
        Me.Button458.TabStop = False
        Me.Button458.Tag = "symbol"
        Me.Button458.UseVisualStyleBackColor = True
        '
        'Button459
        '
        resources.ApplyResources(Me.Button459, "Button459")
        Me.Button459.Name = "Button459"
        Me.Button459.TabStop = False
        Me.Button459.Tag = "symbol"
        Me.Button459.UseVisualStyleBackColor = True
        '
        'Button460
        '
        resources.ApplyResources(Me.Button460, "Button460")
        Me.Button460.Name = "Button460"
        Me.Button460.TabStop = False
        Me.Button460.Tag = "symbol"
        Me.Button460.UseVisualStyleBackColor = True
        '
        'Button461
        '
        resources.ApplyResources(Me.Button461, "Button461")
        Me.Button461.Name = "Button461"
        Me.Button461.TabStop = False
        Me.Button461.Tag = "symbol"
        Me.Button461.UseVisualStyleBackColor = True
        '
        'Button462
        '
        resources.ApplyResources(Me.Button462, "Button462")
        Me.Button462.Name = "Button462"
        Me.Button462.TabStop = False
        Me.Button462.Tag = "symbol"
        Me.Button462.UseVisualStyleBackColor = True
        '
        'Button463
        '
        resources.ApplyResources(Me.Button463, "Button463")
        Me.Button463.Name = "Button463"
        Me.Button463.TabStop = False
        Me.Button463.Tag = "symbol"
        Me.Button463.UseVisualStyleBackColor = True
        '
        'Button464
        '
        resources.ApplyResources(Me.Button464, "Button464")
        Me.Button464.Name = "Button464"
        Me.Button464.TabStop = False
        Me.Button464.Tag = "symbol"
        Me.Button464.UseVisualStyleBackColor = True
        '
        'Button465
        '
        resources.ApplyResources(Me.Button465, "Button465")
        Me.Button465.Name = "Button465"
        Me.Button465.TabStop = False
        Me.Button465.Tag = "symbol"
        Me.Button465.UseVisualStyleBackColor = True
        '
        'Button466
        '
        resources.ApplyResources(Me.Button466, "Button466")
        Me.Button466.Name = "Button466"
        Me.Button466.TabStop = False
        Me.Button466.Tag = "symbol"
        Me.Button466.UseVisualStyleBackColor = True
        '
        'Button467
        '
        resources.ApplyResources(Me.Button467, "Button467")
        Me.Button467.Name = "Button467"
        Me.Button467.TabStop = False
        Me.Button467.Tag = "symbol"
        Me.Button467.UseVisualStyleBackColor = True
        '
        'Button468
        '
        resources.ApplyResources(Me.Button468, "Button468")
        Me.Button468.Name = "Button468"
        Me.Button468.TabStop = False
        Me.Button468.Tag = "symbol"
        Me.Button468.UseVisualStyleBackColor = True
        '
        'Button469
        '
        resources.ApplyResources(Me.Button469, "Button469")
        Me.Button469.Name = "Button469"
        Me.Button469.TabStop = False
        Me.Button469.Tag = "symbol"
        Me.Button469.UseVisualStyleBackColor = True
        '
        'Button439
        '
        resources.ApplyResources(Me.Button439, "Button439")
        Me.Button439.Name = "Button439"
        Me.Button439.TabStop = False
        Me.Button439.Tag = "symbol"
        Me.Button439.UseVisualStyleBackColor = True
        '
        'Button441
        '
        resources.ApplyResources(Me.Button441, "Button441")
        Me.Button441.Name = "Button441"
        Me.Button441.TabStop = False
        Me.Button441.Tag = "symbol"
        Me.Button441.UseVisualStyleBackColor = True
        '
        'Button442
        '
        resources.ApplyResources(Me.Button442, "Button442")
        Me.Button442.Name = "Button442"
        Me.Button442.TabStop = False
        Me.Button442.Tag = "symbol"
        Me.Button442.UseVisualStyleBackColor = True
        '
        'Button438
        '
        resources.ApplyResources(Me.Button438, "Button438")
        Me.Button438.Name = "Button438"
        Me.Button438.TabStop = False
        Me.Button438.Tag = "symbol"
        Me.Button438.UseVisualStyleBackColor = True
        '
        'Button161
        '
        resources.ApplyResources(Me.Button161, "Button161")
        Me.Button161.Name = "Button161"
        Me.Button161.TabStop = False
        Me.Button161.Tag = "symbol"
        Me.Button161.UseVisualStyleBackColor = True
        '
        'Button309
        '
        resources.ApplyResources(Me.Button309, "Button309")
        Me.Button309.Name = "Button309"
        Me.Button309.TabStop = False
        Me.Button309.Tag = "symbol"
        Me.Button309.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button13)
        Me.TabPage4.Controls.Add(Me.Button500)
        Me.TabPage4.Controls.Add(Me.Button501)
        Me.TabPage4.Controls.Add(Me.Button502)
        Me.TabPage4.Controls.Add(Me.Button503)
        Me.TabPage4.Controls.Add(Me.Button504)
        Me.TabPage4.Controls.Add(Me.Button505)
        Me.TabPage4.Controls.Add(Me.Button506)
        Me.TabPage4.Controls.Add(Me.Button507)
        Me.TabPage4.Controls.Add(Me.Button508)
        Me.TabPage4.Controls.Add(Me.Button509)
        Me.TabPage4.Controls.Add(Me.Button510)
        Me.TabPage4.Controls.Add(Me.Button511)
        Me.TabPage4.Controls.Add(Me.Button512)
        Me.TabPage4.Controls.Add(Me.Button513)
        Me.TabPage4.Controls.Add(Me.Button514)
        Me.TabPage4.Controls.Add(Me.Button515)
        Me.TabPage4.Controls.Add(Me.Button516)
        Me.TabPage4.Controls.Add(Me.Button517)
        Me.TabPage4.Controls.Add(Me.Button518)
        Me.TabPage4.Controls.Add(Me.Button519)
        Me.TabPage4.Controls.Add(Me.Button520)
        Me.TabPage4.Controls.Add(Me.Button521)
        Me.TabPage4.Controls.Add(Me.Button522)
        Me.TabPage4.Controls.Add(Me.Button523)
        Me.TabPage4.Controls.Add(Me.Button524)
        Me.TabPage4.Controls.Add(Me.Button525)
        Me.TabPage4.Controls.Add(Me.Button526)
        Me.TabPage4.Controls.Add(Me.Button527)
        Me.TabPage4.Controls.Add(Me.Button528)
        Me.TabPage4.Controls.Add(Me.Button529)
        Me.TabPage4.Controls.Add(Me.Button530)
        Me.TabPage4.Controls.Add(Me.Button531)
        Me.TabPage4.Controls.Add(Me.Button532)
        Me.TabPage4.Controls.Add(Me.Button533)
        Me.TabPage4.Controls.Add(Me.Button534)
        Me.TabPage4.Controls.Add(Me.Button535)
        Me.TabPage4.Controls.Add(Me.Button536)
        Me.TabPage4.Controls.Add(Me.Button537)
        Me.TabPage4.Controls.Add(Me.Button538)
        Me.TabPage4.Controls.Add(Me.Button539)
        Me.TabPage4.Controls.Add(Me.Button540)
        Me.TabPage4.Controls.Add(Me.Button541)
        Me.TabPage4.Controls.Add(Me.Button542)
        Me.TabPage4.Controls.Add(Me.Button543)
        Me.TabPage4.Controls.Add(Me.Button544)
        Me.TabPage4.Controls.Add(Me.Button545)
        Me.TabPage4.Controls.Add(Me.Button546)
        Me.TabPage4.Controls.Add(Me.Button547)
        Me.TabPage4.Controls.Add(Me.Button549)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button13
        '
        resources.ApplyResources(Me.Button13, "Button13")
        Me.Button13.Name = "Button13"
        Me.Button13.TabStop = False
        Me.Button13.Tag = "greek"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button500
        '
        resources.ApplyResources(Me.Button500, "Button500")
        Me.Button500.Name = "Button500"
        Me.Button500.TabStop = False
        Me.Button500.Tag = "greek"
        Me.Button500.UseVisualStyleBackColor = True
        '
        'Button501
        '
        resources.ApplyResources(Me.Button501, "Button501")
        Me.Button501.Name = "Button501"
        Me.Button501.TabStop = False
        Me.Button501.Tag = "greek"
        Me.Button501.UseVisualStyleBackColor = True
        '
        'Button502
        '
        resources.ApplyResources(Me.Button502, "Button502")
        Me.Button502.Name = "Button502"
        Me.Button502.TabStop = False
        Me.Button502.Tag = "greek"
        Me.Button502.UseVisualStyleBackColor = True
        '
        'Button503
        '
        resources.ApplyResources(Me.Button503, "Button503")
        Me.Button503.Name = "Button503"
        Me.Button503.TabStop = False
        Me.Button503.Tag = "greek"
        Me.Button503.UseVisualStyleBackColor = True
        '
        'Button504
        '
        resources.ApplyResources(Me.Button504, "Button504")
        Me.Button504.Name = "Button504"
        Me.Button504.TabStop = False
        Me.Button504.Tag = "greek"
        Me.Button504.UseVisualStyleBackColor = True
        '
        'Button505
        '
        resources.ApplyResources(Me.Button505, "Button505")
        Me.Button505.Name = "Button505"
        Me.Button505.TabStop = False
        Me.Button505.Tag = "greek"
        Me.Button505.UseVisualStyleBackColor = True
        '
        'Button506
        '
        resources.ApplyResources(Me.Button506, "Button506")
        Me.Button506.Name = "Button506"
        Me.Button506.TabStop = False
        Me.Button506.Tag = "greek"
        Me.Button506.UseVisualStyleBackColor = True
        '
        'Button507
        '
        resources.ApplyResources(Me.Button507, "Button507")
        Me.Button507.Name = "Button507"
        Me.Button507.TabStop = False
        Me.Button507.Tag = "greek"
        Me.Button507.UseVisualStyleBackColor = True
        '
        'Button508
        '
        resources.ApplyResources(Me.Button508, "Button508")
        Me.Button508.Name = "Button508"
        Me.Button508.TabStop = False
        Me.Button508.Tag = "greek"
        Me.Button508.UseVisualStyleBackColor = True
        '
        'Button509
        '
        resources.ApplyResources(Me.Button509, "Button509")
        Me.Button509.Name = "Button509"
        Me.Button509.TabStop = False
        Me.Button509.Tag = "greek"
        Me.Button509.UseVisualStyleBackColor = True
        '
        'Button510
        '
        resources.ApplyResources(Me.Button510, "Button510")
        Me.Button510.Name = "Button510"
        Me.Button510.TabStop = False
        Me.Button510.Tag = "greek"
        Me.Button510.UseVisualStyleBackColor = True
        '
        'Button511
        '
        resources.ApplyResources(Me.Button511, "Button511")
        Me.Button511.Name = "Button511"
        Me.Button511.TabStop = False
        Me.Button511.Tag = "greek"
        Me.Button511.UseVisualStyleBackColor = True
        '
        'Button512
        '
        resources.ApplyResources(Me.Button512, "Button512")
        Me.Button512.Name = "Button512"
        Me.Button512.TabStop = False
        Me.Button512.Tag = "greek"
        Me.Button512.UseVisualStyleBackColor = True
        '
        'Button513
        '
        resources.ApplyResources(Me.Button513, "Button513")
        Me.Button513.Name = "Button513"
        Me.Button513.TabStop = False
        Me.Button513.Tag = "greek"
        Me.Button513.UseVisualStyleBackColor = True
        '
        'Button514
        '
        resources.ApplyResources(Me.Button514, "Button514")
        Me.Button514.Name = "Button514"
        Me.Button514.TabStop = False
        Me.Button514.Tag = "greek"
        Me.Button514.UseVisualStyleBackColor = True
        '
        'Button515
        '
        resources.ApplyResources(Me.Button515, "Button515")
        Me.Button515.Name = "Button515"
        Me.Button515.TabStop = False
        Me.Button515.Tag = "greek"
        Me.Button515.UseVisualStyleBackColor = True
        '
        'Button516
        '
        resources.ApplyResources(Me.Button516, "Button516")
        Me.Button516.Name = "Button516"
        Me.Button516.TabStop = False
        Me.Button516.Tag = "greek"
        Me.Button516.UseVisualStyleBackColor = True
        '
        'Button517
        '
        resources.ApplyResources(Me.Button517, "Button517")
        Me.Button517.Name = "Button517"
        Me.Button517.TabStop = False
        Me.Button517.Tag = "greek"
        Me.Button517.UseVisualStyleBackColor = True
        '
        'Button518
        '
        resources.ApplyResources(Me.Button518, "Button518")
        Me.Button518.Name = "Button518"
        Me.Button518.TabStop = False
        Me.Button518.Tag = "greek"
        Me.Button518.UseVisualStyleBackColor = True
        '
        'Button519
        '
        resources.ApplyResources(Me.Button519, "Button519")
        Me.Button519.Name = "Button519"
        Me.Button519.TabStop = False
        Me.Button519.Tag = "greek"
        Me.Button519.UseVisualStyleBackColor = True
        '
        'Button520
        '
        resources.ApplyResources(Me.Button520, "Button520")
        Me.Button520.Name = "Button520"
        Me.Button520.TabStop = False
        Me.Button520.Tag = "greek"
        Me.Button520.UseVisualStyleBackColor = True
        '
        'Button521
        '
        resources.ApplyResources(Me.Button521, "Button521")
        Me.Button521.Name = "Button521"
        Me.Button521.TabStop = False
        Me.Button521.Tag = "greek"
        Me.Button521.UseVisualStyleBackColor = True
        '
        'Button522
        '
        resources.ApplyResources(Me.Button522, "Button522")
        Me.Button522.Name = "Button522"
        Me.Button522.TabStop = False
        Me.Button522.Tag = "greek"
        Me.Button522.UseVisualStyleBackColor = True
        '
        'Button523
        '
        resources.ApplyResources(Me.Button523, "Button523")
        Me.Button523.Name = "Button523"
        Me.Button523.TabStop = False
        Me.Button523.Tag = "greek"
        Me.Button523.UseVisualStyleBackColor = True
        '
        'Button524
        '
        resources.ApplyResources(Me.Button524, "Button524")
        Me.Button524.Name = "Button524"
        Me.Button524.TabStop = False
        Me.Button524.Tag = "greek"
        Me.Button524.UseVisualStyleBackColor = True
        '
        'Button525
        '
        resources.ApplyResources(Me.Button525, "Button525")
        Me.Button525.Name = "Button525"
        Me.Button525.TabStop = False
        Me.Button525.Tag = "greek"
        Me.Button525.UseVisualStyleBackColor = True
        '
        'Button526
        '
        resources.ApplyResources(Me.Button526, "Button526")
        Me.Button526.Name = "Button526"
        Me.Button526.TabStop = False
        Me.Button526.Tag = "greek"
        Me.Button526.UseVisualStyleBackColor = True
        '
        'Button527
        '
        resources.ApplyResources(Me.Button527, "Button527")
        Me.Button527.Name = "Button527"
        Me.Button527.TabStop = False
        Me.Button527.Tag = "greek"
        Me.Button527.UseVisualStyleBackColor = True
        '
        'Button528
        '
        resources.ApplyResources(Me.Button528, "Button528")
        Me.Button528.Name = "Button528"
        Me.Button528.TabStop = False
        Me.Button528.Tag = "greek"
        Me.Button528.UseVisualStyleBackColor = True
        '
        'Button529
        '
        resources.ApplyResources(Me.Button529, "Button529")
        Me.Button529.Name = "Button529"
        Me.Button529.TabStop = False
        Me.Button529.Tag = "greek"
        Me.Button529.UseVisualStyleBackColor = True
        '
        'Button530
        '
        resources.ApplyResources(Me.Button530, "Button530")
        Me.Button530.Name = "Button530"
        Me.Button530.TabStop = False
        Me.Button530.Tag = "greek"
        Me.Button530.UseVisualStyleBackColor = True
        '
        'Button531
        '
        resources.ApplyResources(Me.Button531, "Button531")
        Me.Button531.Name = "Button531"
        Me.Button531.TabStop = False
        Me.Button531.Tag = "greek"
        Me.Button531.UseVisualStyleBackColor = True
        '
        'Button532
        '
        resources.ApplyResources(Me.Button532, "Button532")
        Me.Button532.Name = "Button532"
        Me.Button532.TabStop = False
        Me.Button532.Tag = "greek"
        Me.Button532.UseVisualStyleBackColor = True
        '
        'Button533
        '
        resources.ApplyResources(Me.Button533, "Button533")
        Me.Button533.Name = "Button533"
        Me.Button533.TabStop = False
        Me.Button533.Tag = "greek"
        Me.Button533.UseVisualStyleBackColor = True
        '
        'Button534
        '
        resources.ApplyResources(Me.Button534, "Button534")
        Me.Button534.Name = "Button534"
        Me.Button534.TabStop = False
        Me.Button534.Tag = "greek"
        Me.Button534.UseVisualStyleBackColor = True
        '
        'Button535
        '
        resources.ApplyResources(Me.Button535, "Button535")
        Me.Button535.Name = "Button535"
        Me.Button535.TabStop = False
        Me.Button535.Tag = "greek"
        Me.Button535.UseVisualStyleBackColor = True
        '
        'Button536
        '
        resources.ApplyResources(Me.Button536, "Button536")
        Me.Button536.Name = "Button536"
        Me.Button536.TabStop = False
        Me.Button536.Tag = "greek"
        Me.Button536.UseVisualStyleBackColor = True
        '
        'Button537
        '
        resources.ApplyResources(Me.Button537, "Button537")
        Me.Button537.Name = "Button537"
        Me.Button537.TabStop = False
        Me.Button537.Tag = "greek"
        Me.Button537.UseVisualStyleBackColor = True
        '
        'Button538
        '
        resources.ApplyResources(Me.Button538, "Button538")
        Me.Button538.Name = "Button538"
        Me.Button538.TabStop = False
        Me.Button538.Tag = "greek"
        Me.Button538.UseVisualStyleBackColor = True
        '
        'Button539
        '
        resources.ApplyResources(Me.Button539, "Button539")
        Me.Button539.Name = "Button539"
        Me.Button539.TabStop = False
        Me.Button539.Tag = "greek"
        Me.Button539.UseVisualStyleBackColor = True
        '
        'Button540
        '
        resources.ApplyResources(Me.Button540, "Button540")
        Me.Button540.Name = "Button540"
        Me.Button540.TabStop = False
        Me.Button540.Tag = "greek"
        Me.Button540.UseVisualStyleBackColor = True
        '
        'Button541
        '
        resources.ApplyResources(Me.Button541, "Button541")
        Me.Button541.Name = "Button541"
        Me.Button541.TabStop = False
        Me.Button541.Tag = "greek"
        Me.Button541.UseVisualStyleBackColor = True
        '
        'Button542
        '
        resources.ApplyResources(Me.Button542, "Button542")
        Me.Button542.Name = "Button542"
        Me.Button542.TabStop = False
        Me.Button542.Tag = "greek"
        Me.Button542.UseVisualStyleBackColor = True
        '
        'Button543
        '
        resources.ApplyResources(Me.Button543, "Button543")
        Me.Button543.Name = "Button543"
        Me.Button543.TabStop = False
        Me.Button543.Tag = "greek"
        Me.Button543.UseVisualStyleBackColor = True
        '
        'Button544
        '
        resources.ApplyResources(Me.Button544, "Button544")
        Me.Button544.Name = "Button544"
        Me.Button544.TabStop = False
        Me.Button544.Tag = "greek"
        Me.Button544.UseVisualStyleBackColor = True
        '
        'Button545
        '
        resources.ApplyResources(Me.Button545, "Button545")
        Me.Button545.Name = "Button545"
        Me.Button545.TabStop = False
        Me.Button545.Tag = "greek"
        Me.Button545.UseVisualStyleBackColor = True
        '
        'Button546
        '
        resources.ApplyResources(Me.Button546, "Button546")
        Me.Button546.Name = "Button546"
        Me.Button546.TabStop = False
        Me.Button546.Tag = "greek"
        Me.Button546.UseVisualStyleBackColor = True
        '
        'Button547
        '
        resources.ApplyResources(Me.Button547, "Button547")
        Me.Button547.Name = "Button547"
        Me.Button547.TabStop = False
        Me.Button547.Tag = "greek"
        Me.Button547.UseVisualStyleBackColor = True
        '
        'Button549
        '
        resources.ApplyResources(Me.Button549, "Button549")
        Me.Button549.Name = "Button549"
        Me.Button549.TabStop = False
        Me.Button549.Tag = "greek"
        Me.Button549.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Button22)
        Me.TabPage5.Controls.Add(Me.Button197)
        Me.TabPage5.Controls.Add(Me.Button201)
        Me.TabPage5.Controls.Add(Me.Button202)
        Me.TabPage5.Controls.Add(Me.Button171)
        Me.TabPage5.Controls.Add(Me.Button169)
        Me.TabPage5.Controls.Add(Me.Button170)
        Me.TabPage5.Controls.Add(Me.Button16)
        Me.TabPage5.Controls.Add(Me.Button27)
        Me.TabPage5.Controls.Add(Me.Button44)
        Me.TabPage5.Controls.Add(Me.Button46)
        Me.TabPage5.Controls.Add(Me.Button48)
        Me.TabPage5.Controls.Add(Me.Button50)
        Me.TabPage5.Controls.Add(Me.Button52)
        Me.TabPage5.Controls.Add(Me.Button54)
        Me.TabPage5.Controls.Add(Me.Button55)
        Me.TabPage5.Controls.Add(Me.Button56)
        Me.TabPage5.Controls.Add(Me.Button57)
        Me.TabPage5.Controls.Add(Me.Button58)
        Me.TabPage5.Controls.Add(Me.Button59)
        Me.TabPage5.Controls.Add(Me.Button60)
        Me.TabPage5.Controls.Add(Me.Button61)
        Me.TabPage5.Controls.Add(Me.Button62)
        Me.TabPage5.Controls.Add(Me.Button63)
        Me.TabPage5.Controls.Add(Me.Button71)
        Me.TabPage5.Controls.Add(Me.Button106)
        Me.TabPage5.Controls.Add(Me.Button108)
        Me.TabPage5.Controls.Add(Me.Button109)
        Me.TabPage5.Controls.Add(Me.Button111)
        Me.TabPage5.Controls.Add(Me.Button115)
        Me.TabPage5.Controls.Add(Me.Button121)
        Me.TabPage5.Controls.Add(Me.Button134)
        Me.TabPage5.Controls.Add(Me.Button138)
        Me.TabPage5.Controls.Add(Me.Button140)
        Me.TabPage5.Controls.Add(Me.Button142)
        Me.TabPage5.Controls.Add(Me.Button160)
        Me.TabPage5.Controls.Add(Me.Button162)
        Me.TabPage5.Controls.Add(Me.Button163)
        Me.TabPage5.Controls.Add(Me.Button164)
        Me.TabPage5.Controls.Add(Me.Button165)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Button22
        '
        resources.ApplyResources(Me.Button22, "Button22")
        Me.Button22.Name = "Button22"
        Me.Button22.TabStop = False
        Me.Button22.Tag = "accent"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button197
        '
        resources.ApplyResources(Me.Button197, "Button197")
        Me.Button197.Name = "Button197"
        Me.Button197.TabStop = False
        Me.Button197.Tag = "accent"
        Me.Button197.UseVisualStyleBackColor = True
        '
        'Button201
        '
        resources.ApplyResources(Me.Button201, "Button201")
        Me.Button201.Name = "Button201"
        Me.Button201.TabStop = False
        Me.Button201.Tag = "accent"
        Me.Button201.UseVisualStyleBackColor = True
        '
        'Button202
        '
        resources.ApplyResources(Me.Button202, "Button202")
        Me.Button202.Name = "Button202"
        Me.Button202.TabStop = False
        Me.Button202.Tag = "accent"
        Me.Button202.UseVisualStyleBackColor = True
        '
        'Button171
        '
        resources.ApplyResources(Me.Button171, "Button171")
        Me.Button171.Name = "Button171"
        Me.Button171.TabStop = False
        Me.Button171.Tag = "accent"
        Me.Button171.UseVisualStyleBackColor = True
        '
        'Button169
        '
        resources.ApplyResources(Me.Button169, "Button169")
        Me.Button169.Name = "Button169"
        Me.Button169.TabStop = False
        Me.Button169.Tag = "accent"
        Me.Button169.UseVisualStyleBackColor = True
        '
        'Button170
        '
        resources.ApplyResources(Me.Button170, "Button170")
        Me.Button170.Name = "Button170"
        Me.Button170.TabStop = False
        Me.Button170.Tag = "accent"
        Me.Button170.UseVisualStyleBackColor = True
        '
        'Button16
        '
        resources.ApplyResources(Me.Button16, "Button16")
        Me.Button16.Name = "Button16"
        Me.Button16.TabStop = False
        Me.Button16.Tag = "accent"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button27
        '
        resources.ApplyResources(Me.Button27, "Button27")
        Me.Button27.Name = "Button27"
        Me.Button27.TabStop = False
        Me.Button27.Tag = "accent"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button44
        '
        resources.ApplyResources(Me.Button44, "Button44")
        Me.Button44.Name = "Button44"
        Me.Button44.TabStop = False
        Me.Button44.Tag = "accent"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button46
        '
        resources.ApplyResources(Me.Button46, "Button46")
        Me.Button46.Name = "Button46"
        Me.Button46.TabStop = False
        Me.Button46.Tag = "accent"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button48
        '
        resources.ApplyResources(Me.Button48, "Button48")
        Me.Button48.Name = "Button48"
        Me.Button48.TabStop = False
        Me.Button48.Tag = "accent"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button50
        '
        resources.ApplyResources(Me.Button50, "Button50")
        Me.Button50.Name = "Button50"
        Me.Button50.TabStop = False
        Me.Button50.Tag = "accent"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button52
        '
        resources.ApplyResources(Me.Button52, "Button52")
        Me.Button52.Name = "Button52"
        Me.Button52.TabStop = False
        Me.Button52.Tag = "accent"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button54
        '
        resources.ApplyResources(Me.Button54, "Button54")
        Me.Button54.Name = "Button54"
        Me.Button54.TabStop = False
        Me.Button54.Tag = "accent"
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Button55
        '
        resources.ApplyResources(Me.Button55, "Button55")
        Me.Button55.Name = "Button55"
        Me.Button55.TabStop = False
        Me.Button55.Tag = "accent"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Button56
        '
        resources.ApplyResources(Me.Button56, "Button56")
        Me.Button56.Name = "Button56"
        Me.Button56.TabStop = False
        Me.Button56.Tag = "accent"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button57
        '
        resources.ApplyResources(Me.Button57, "Button57")
        Me.Button57.Name = "Button57"
        Me.Button57.TabStop = False
        Me.Button57.Tag = "accent"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Button58
        '
        resources.ApplyResources(Me.Button58, "Button58")
        Me.Button58.Name = "Button58"
        Me.Button58.TabStop = False
        Me.Button58.Tag = "accent"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button59
        '
        resources.ApplyResources(Me.Button59, "Button59")
        Me.Button59.Name = "Button59"
        Me.Button59.TabStop = False
        Me.Button59.Tag = "accent"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button60
        '
        resources.ApplyResources(Me.Button60, "Button60")
        Me.Button60.Name = "Button60"
        Me.Button60.TabStop = False
        Me.Button60.Tag = "accent"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button61
        '
        resources.ApplyResources(Me.Button61, "Button61")
        Me.Button61.Name = "Button61"
        Me.Button61.TabStop = False
        Me.Button61.Tag = "accent"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button62
        '
        resources.ApplyResources(Me.Button62, "Button62")
        Me.Button62.Name = "Button62"
        Me.Button62.TabStop = False
        Me.Button62.Tag = "accent"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button63
        '
        resources.ApplyResources(Me.Button63, "Button63")
        Me.Button63.Name = "Button63"
        Me.Button63.TabStop = False
        Me.Button63.Tag = "accent"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button71
        '
        resources.ApplyResources(Me.Button71, "Button71")
        Me.Button71.Name = "Button71"
        Me.Button71.TabStop = False
        Me.Button71.Tag = "accent"
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button106
        '
        resources.ApplyResources(Me.Button106, "Button106")
        Me.Button106.Name = "Button106"
        Me.Button106.TabStop = False
        Me.Button106.Tag = "accent"
        Me.Button106.UseVisualStyleBackColor = True
        '
        'Button108
        '
        resources.ApplyResources(Me.Button108, "Button108")
        Me.Button108.Name = "Button108"
        Me.Button108.TabStop = False
        Me.Button108.Tag = "accent"
        Me.Button108.UseVisualStyleBackColor = True
        '
        'Button109
        '
        resources.ApplyResources(Me.Button109, "Button109")
        Me.Button109.Name = "Button109"
        Me.Button109.TabStop = False
        Me.Button109.Tag = "accent"
        Me.Button109.UseVisualStyleBackColor = True
        '
        'Button111
        '
        resources.ApplyResources(Me.Button111, "Button111")
        Me.Button111.Name = "Button111"
        Me.Button111.TabStop = False
        Me.Button111.Tag = "accent"
        Me.Button111.UseVisualStyleBackColor = True
        '
        'Button115
        '
        resources.ApplyResources(Me.Button115, "Button115")
        Me.Button115.Name = "Button115"
        Me.Button115.TabStop = False
        Me.Button115.Tag = "accent"
        Me.Button115.UseVisualStyleBackColor = True
        '
        'Button121
        '
        resources.ApplyResources(Me.Button121, "Button121")
        Me.Button121.Name = "Button121"
        Me.Button121.TabStop = False
        Me.Button121.Tag = "accent"
        Me.Button121.UseVisualStyleBackColor = True
        '
        'Button134
        '
        resources.ApplyResources(Me.Button134, "Button134")
        Me.Button134.Name = "Button134"
        Me.Button134.TabStop = False
        Me.Button134.Tag = "accent"
        Me.Button134.UseVisualStyleBackColor = True
        '
        'Button138
        '
        resources.ApplyResources(Me.Button138, "Button138")
        Me.Button138.Name = "Button138"
        Me.Button138.TabStop = False
        Me.Button138.Tag = "accent"
        Me.Button138.UseVisualStyleBackColor = True
        '
        'Button140
        '
        resources.ApplyResources(Me.Button140, "Button140")
        Me.Button140.Name = "Button140"
        Me.Button140.TabStop = False
        Me.Button140.Tag = "accent"
        Me.Button140.UseVisualStyleBackColor = True
        '
        'Button142
        '
        resources.ApplyResources(Me.Button142, "Button142")
        Me.Button142.Name = "Button142"
        Me.Button142.TabStop = False
        Me.Button142.Tag = "accent"
        Me.Button142.UseVisualStyleBackColor = True
        '
        'Button160
        '
        resources.ApplyResources(Me.Button160, "Button160")
        Me.Button160.Name = "Button160"
        Me.Button160.TabStop = False
        Me.Button160.Tag = "accent"
        Me.Button160.UseVisualStyleBackColor = True
        '
        'Button162
        '
        resources.ApplyResources(Me.Button162, "Button162")
        Me.Button162.Name = "Button162"
        Me.Button162.TabStop = False
        Me.Button162.Tag = "accent"
        Me.Button162.UseVisualStyleBackColor = True
        '
        'Button163
        '
        resources.ApplyResources(Me.Button163, "Button163")
        Me.Button163.Name = "Button163"
        Me.Button163.TabStop = False
        Me.Button163.Tag = "accent"
        Me.Button163.UseVisualStyleBackColor = True
        '
        'Button164
        '
        resources.ApplyResources(Me.Button164, "Button164")
        Me.Button164.Name = "Button164"
        Me.Button164.TabStop = False
        Me.Button164.Tag = "accent"
        Me.Button164.UseVisualStyleBackColor = True
        '
        'Button165
        '
        resources.ApplyResources(Me.Button165, "Button165")
        Me.Button165.Name = "Button165"
        Me.Button165.TabStop = False
        Me.Button165.Tag = "accent"
        Me.Button165.UseVisualStyleBackColor = True
        '
        'txtText
        '
        resources.ApplyResources(Me.txtText, "txtText")
        Me.txtText.Name = "txtText"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageList1.Images.SetKeyName(0, "Critical.bmp")
        Me.ImageList1.Images.SetKeyName(1, "OK.bmp")
        Me.ImageList1.Images.SetKeyName(2, "delete-comment-red.gif")
        Me.ImageList1.Images.SetKeyName(3, "page_copy.png")
        '
        'cmdCpy
        '
        resources.ApplyResources(Me.cmdCpy, "cmdCpy")
        Me.cmdCpy.ImageList = Me.ImageList1
        Me.cmdCpy.Name = "cmdCpy"
        Me.cmdCpy.UseVisualStyleBackColor = True
        '
        'cmdClr
        '
        resources.ApplyResources(Me.cmdClr, "cmdClr")
        Me.cmdClr.ImageList = Me.ImageList1
        Me.cmdClr.Name = "cmdClr"
        Me.cmdClr.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.ImageList = Me.ImageList1
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.ImageList = Me.ImageList1
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Button20
        '
        resources.ApplyResources(Me.Button20, "Button20")
        Me.Button20.Name = "Button20"
        Me.Button20.TabStop = False
        Me.Button20.Tag = "symbol"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button37
        '
        resources.ApplyResources(Me.Button37, "Button37")
        Me.Button37.Name = "Button37"
        Me.Button37.TabStop = False
        Me.Button37.Tag = "symbol"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'FormSimbolos
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCpy)
        Me.Controls.Add(Me.cmdClr)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.tabSym)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FormSimbolos"
        Me.tabSym.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
