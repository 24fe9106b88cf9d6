Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
        '
        'GroupBox4
        '
        GroupBox4.Controls.Add(SetCameraRotateSpeed1)
        GroupBox4.Controls.Add(CameraRotateSpeed)
        GroupBox4.Controls.Add(Label74)
        GroupBox4.Controls.Add(SetCameraZAngle2)
        GroupBox4.Controls.Add(SetCameraYAngle2)
        GroupBox4.Controls.Add(SetCameraXAngle2)
        GroupBox4.Controls.Add(SetCameraZAngle1)
        GroupBox4.Controls.Add(SetCameraYAngle1)
        GroupBox4.Controls.Add(SetCameraXAngle1)
        GroupBox4.Controls.Add(CameraStepAngle)
        GroupBox4.Controls.Add(CameraZAngle)
        GroupBox4.Controls.Add(CameraYAngle)
        GroupBox4.Controls.Add(CameraXAngle)
        GroupBox4.Controls.Add(SetCameraAngles)
        GroupBox4.Controls.Add(GetCameraAngles)
        GroupBox4.Location = New System.Drawing.Point(224, 256)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(160, 96)
        GroupBox4.TabIndex = 2
        GroupBox4.TabStop = False
        GroupBox4.Text = "Camera Rotate"
        '
        'SetCameraRotateSpeed2
        '
        SetCameraRotateSpeed2.Location = New System.Drawing.Point(120, 16)
        SetCameraRotateSpeed2.Name = "SetCameraRotateSpeed2"
        SetCameraRotateSpeed2.Size = New System.Drawing.Size(32, 20)
        SetCameraRotateSpeed2.TabIndex = 15
        SetCameraRotateSpeed2.Text = "R2"
        '
        'SetCameraRotateSpeed1
        '
        SetCameraRotateSpeed1.Location = New System.Drawing.Point(80, 16)
        SetCameraRotateSpeed1.Name = "SetCameraRotateSpeed1"
        SetCameraRotateSpeed1.Size = New System.Drawing.Size(32, 20)
        SetCameraRotateSpeed1.TabIndex = 14
        SetCameraRotateSpeed1.Text = "R1"
        '
        'CameraRotateSpeed
        '
        CameraRotateSpeed.Location = New System.Drawing.Point(48, 16)
        CameraRotateSpeed.Name = "CameraRotateSpeed"
        CameraRotateSpeed.ReadOnly = True
        CameraRotateSpeed.Size = New System.Drawing.Size(24, 20)
        CameraRotateSpeed.TabIndex = 13
        '
        'Label74
        '
        Label74.Location = New System.Drawing.Point(8, 16)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(40, 16)
        Label74.TabIndex = 12
        Label74.Text = "Speed"
        '
        'SetCameraZAngle2
        '
        SetCameraZAngle2.Location = New System.Drawing.Point(136, 64)
        SetCameraZAngle2.Name = "SetCameraZAngle2"
        SetCameraZAngle2.Size = New System.Drawing.Size(16, 20)
        SetCameraZAngle2.TabIndex = 11
        SetCameraZAngle2.Text = "Z"
        '
        'SetCameraYAngle2
        '
        SetCameraYAngle2.Location = New System.Drawing.Point(120, 64)
        SetCameraYAngle2.Name = "SetCameraYAngle2"
        SetCameraYAngle2.Size = New System.Drawing.Size(16, 20)
        SetCameraYAngle2.TabIndex = 10
        SetCameraYAngle2.Text = "Y"
        '
        'SetCameraXAngle2
        '
        SetCameraXAngle2.Location = New System.Drawing.Point(104, 64)
        SetCameraXAngle2.Name = "SetCameraXAngle2"
        SetCameraXAngle2.Size = New System.Drawing.Size(16, 20)
        SetCameraXAngle2.TabIndex = 9
        SetCameraXAngle2.Text = "X"
        '
        'SetCameraZAngle1
        '
        SetCameraZAngle1.Location = New System.Drawing.Point(56, 64)
        SetCameraZAngle1.Name = "SetCameraZAngle1"
        SetCameraZAngle1.Size = New System.Drawing.Size(24, 20)
        SetCameraZAngle1.TabIndex = 8
        SetCameraZAngle1.Text = "-Z"
        '
        'SetCameraYAngle1
        '
        SetCameraYAngle1.Location = New System.Drawing.Point(32, 64)
        SetCameraYAngle1.Name = "SetCameraYAngle1"
        SetCameraYAngle1.Size = New System.Drawing.Size(24, 20)
        SetCameraYAngle1.TabIndex = 7
        SetCameraYAngle1.Text = "-Y"
        '
        'SetCameraXAngle1
        '
        SetCameraXAngle1.Location = New System.Drawing.Point(8, 64)
        SetCameraXAngle1.Name = "SetCameraXAngle1"
        SetCameraXAngle1.Size = New System.Drawing.Size(24, 20)
        SetCameraXAngle1.TabIndex = 6
        SetCameraXAngle1.Text = "-X"
        '
        'CameraStepAngle
        '
        CameraStepAngle.Location = New System.Drawing.Point(80, 64)
        CameraStepAngle.Name = "CameraStepAngle"
        CameraStepAngle.Size = New System.Drawing.Size(24, 20)
        CameraStepAngle.TabIndex = 5
        '
        'CameraZAngle
        '
        CameraZAngle.Location = New System.Drawing.Point(88, 40)
        CameraZAngle.Name = "CameraZAngle"
        CameraZAngle.Size = New System.Drawing.Size(24, 20)
        CameraZAngle.TabIndex = 4
        '
        'CameraYAngle
        '
        CameraYAngle.Location = New System.Drawing.Point(64, 40)
        CameraYAngle.Name = "CameraYAngle"
        CameraYAngle.Size = New System.Drawing.Size(24, 20)
        CameraYAngle.TabIndex = 3
        '
        'CameraXAngle
        '
        CameraXAngle.Location = New System.Drawing.Point(40, 40)
        CameraXAngle.Name = "CameraXAngle"
        CameraXAngle.Size = New System.Drawing.Size(24, 20)
        CameraXAngle.TabIndex = 2
        '
        'SetCameraAngles
        '
        SetCameraAngles.Location = New System.Drawing.Point(112, 40)
        SetCameraAngles.Name = "SetCameraAngles"
        SetCameraAngles.Size = New System.Drawing.Size(32, 20)
        SetCameraAngles.TabIndex = 1
        SetCameraAngles.Text = "Set"
        '
        'GetCameraAngles
        '
        GetCameraAngles.Location = New System.Drawing.Point(8, 40)
        GetCameraAngles.Name = "GetCameraAngles"
        GetCameraAngles.Size = New System.Drawing.Size(32, 20)
        GetCameraAngles.TabIndex = 0
        GetCameraAngles.Text = "Get"
        '
        'GroupBox3
        '
        GroupBox3.Controls.Add(DefaultTexture)
        GroupBox3.Controls.Add(RenderCombo)
        GroupBox3.Controls.Add(UseWhiteBase)
        GroupBox3.Controls.Add(OglReplace)
        GroupBox3.Controls.Add(DisplayTextures)
        GroupBox3.Controls.Add(CullBackFaces)
        GroupBox3.Controls.Add(TwoSidedLighting)
        GroupBox3.Controls.Add(OglLightsMaterials)
        GroupBox3.Controls.Add(UseOpenGL)
        GroupBox3.Location = New System.Drawing.Point(224, 8)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(144, 184)
        GroupBox3.TabIndex = 1
        GroupBox3.TabStop = False
        GroupBox3.Text = "OpenGL"
        '
        'DefaultTexture
        '
        DefaultTexture.Location = New System.Drawing.Point(8, 104)
        DefaultTexture.Name = "DefaultTexture"
        DefaultTexture.Size = New System.Drawing.Size(104, 16)
        DefaultTexture.TabIndex = 8
        DefaultTexture.Text = "Default Texture"
        '
        'RenderCombo
        '
        RenderCombo.Location = New System.Drawing.Point(8, 152)
        RenderCombo.Name = "RenderCombo"
        RenderCombo.Size = New System.Drawing.Size(121, 21)
        RenderCombo.TabIndex = 7
        '
        'UseWhiteBase
        '
        UseWhiteBase.Location = New System.Drawing.Point(8, 136)
        UseWhiteBase.Name = "UseWhiteBase"
        UseWhiteBase.Size = New System.Drawing.Size(104, 16)
        UseWhiteBase.TabIndex = 6
        UseWhiteBase.Text = "Use White Base"
        '
        'OglReplace
        '
        OglReplace.Location = New System.Drawing.Point(8, 120)
        OglReplace.Name = "OglReplace"
        OglReplace.Size = New System.Drawing.Size(128, 16)
        OglReplace.TabIndex = 5
        OglReplace.Text = "GL_REPLACE"
        '
        'DisplayTextures
        '
        DisplayTextures.Location = New System.Drawing.Point(8, 88)
        DisplayTextures.Name = "DisplayTextures"
        DisplayTextures.Size = New System.Drawing.Size(120, 16)
        DisplayTextures.TabIndex = 4
        DisplayTextures.Text = "Display Textures"
        '
        'CullBackFaces
        '
        CullBackFaces.Location = New System.Drawing.Point(8, 72)
        CullBackFaces.Name = "CullBackFaces"
        CullBackFaces.Size = New System.Drawing.Size(112, 16)
        CullBackFaces.TabIndex = 3
        CullBackFaces.Text = "Cull Back Faces"
        '
        'TwoSidedLighting
        '
        TwoSidedLighting.Location = New System.Drawing.Point(8, 56)
        TwoSidedLighting.Name = "TwoSidedLighting"
        TwoSidedLighting.Size = New System.Drawing.Size(120, 16)
        TwoSidedLighting.TabIndex = 2
        TwoSidedLighting.Text = "Two Sided Lighting"
        '
        'OglLightsMaterials
        '
        OglLightsMaterials.Location = New System.Drawing.Point(8, 32)
        OglLightsMaterials.Name = "OglLightsMaterials"
        OglLightsMaterials.Size = New System.Drawing.Size(128, 23)
        OglLightsMaterials.TabIndex = 1
        OglLightsMaterials.Text = "Lights and Materials"
        '
        'UseOpenGL
        '
        UseOpenGL.Location = New System.Drawing.Point(8, 16)
        UseOpenGL.Name = "UseOpenGL"
        UseOpenGL.Size = New System.Drawing.Size(104, 16)
        UseOpenGL.TabIndex = 0
        UseOpenGL.Text = "Use OpenGL"
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(MakeAllLayersOpaque)
        GroupBox2.Controls.Add(InvertAllLayerTransparencies)
        GroupBox2.Controls.Add(FilmstripTimer)
        GroupBox2.Controls.Add(UseFilmstrip)
        GroupBox2.Controls.Add(TriQuadEdgeAngle)
        GroupBox2.Controls.Add(EraseSmooth2)
        GroupBox2.Controls.Add(EraseSmooth1)
        GroupBox2.Controls.Add(DepthBufferOff)
        GroupBox2.Controls.Add(HideQuads)
        GroupBox2.Controls.Add(DeleteQuads)
        GroupBox2.Controls.Add(MakeSmooth2)
        GroupBox2.Controls.Add(MakeSmooth1)
        GroupBox2.Controls.Add(DepthBufferOn)
        GroupBox2.Controls.Add(ShowQuads)
        GroupBox2.Controls.Add(MakeQuads)
        GroupBox2.Controls.Add(TriQuadNormalAngle)
        GroupBox2.Controls.Add(Label1)
        GroupBox2.Controls.Add(XyzOff)
        GroupBox2.Controls.Add(Perspective)
        GroupBox2.Controls.Add(UseBBox)
        GroupBox2.Controls.Add(OnTopNo)
        GroupBox2.Controls.Add(MoveWindow2)
        GroupBox2.Controls.Add(SizeWindow2)
        GroupBox2.Controls.Add(HideWindow)
        GroupBox2.Controls.Add(XyzOn)
        GroupBox2.Controls.Add(Parallel)
        GroupBox2.Controls.Add(UseWires)
        GroupBox2.Controls.Add(OnTopYes)
        GroupBox2.Controls.Add(MoveWindow1)
        GroupBox2.Controls.Add(SizeWindow1)
        GroupBox2.Controls.Add(ShowWindow)
        GroupBox2.Controls.Add(UnparentWindow)
        GroupBox2.Controls.Add(ParentWindow)
        GroupBox2.Location = New System.Drawing.Point(8, 8)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(212, 446)
        GroupBox2.TabIndex = 0
        GroupBox2.TabStop = False
        GroupBox2.Text = "Window Controls"
        '
        'MakeAllLayersOpaque
        '
        MakeAllLayersOpaque.Location = New System.Drawing.Point(8, 416)
        MakeAllLayersOpaque.Name = "MakeAllLayersOpaque"
        MakeAllLayersOpaque.Size = New System.Drawing.Size(198, 23)
        MakeAllLayersOpaque.TabIndex = 32
        MakeAllLayersOpaque.Text = "Make All Layers Opaque"
        MakeAllLayersOpaque.UseVisualStyleBackColor = True
        '
        'InvertAllLayerTransparencies
        '
        InvertAllLayerTransparencies.Location = New System.Drawing.Point(8, 389)
        InvertAllLayerTransparencies.Name = "InvertAllLayerTransparencies"
        InvertAllLayerTransparencies.Size = New System.Drawing.Size(198, 23)
        InvertAllLayerTransparencies.TabIndex = 31
        InvertAllLayerTransparencies.Text = "Invert All Layer Transparencies"
        InvertAllLayerTransparencies.UseVisualStyleBackColor = True
        '
        'FilmstripTimer
        '
        FilmstripTimer.Location = New System.Drawing.Point(104, 368)
        FilmstripTimer.Name = "FilmstripTimer"
        FilmstripTimer.Size = New System.Drawing.Size(96, 24)
        FilmstripTimer.TabIndex = 30
        FilmstripTimer.Text = "FilmstripTimer"
        '
        'UseFilmstrip
        '
        UseFilmstrip.Location = New System.Drawing.Point(8, 372)
        UseFilmstrip.Name = "UseFilmstrip"
        UseFilmstrip.Size = New System.Drawing.Size(88, 16)
        UseFilmstrip.TabIndex = 29
        UseFilmstrip.Text = "UseFilmstrip"
        '
        'TriQuadEdgeAngle
        '
        TriQuadEdgeAngle.Location = New System.Drawing.Point(144, 224)
        TriQuadEdgeAngle.Name = "TriQuadEdgeAngle"
        TriQuadEdgeAngle.Size = New System.Drawing.Size(48, 20)
        TriQuadEdgeAngle.TabIndex = 28
        '
        'EraseSmooth2
        '
        EraseSmooth2.Location = New System.Drawing.Point(104, 344)
        EraseSmooth2.Name = "EraseSmooth2"
        EraseSmooth2.Size = New System.Drawing.Size(104, 23)
        EraseSmooth2.TabIndex = 27
        EraseSmooth2.Text = "2. Erase Smooth"
        '
        'EraseSmooth1
        '
        EraseSmooth1.Location = New System.Drawing.Point(104, 320)
        EraseSmooth1.Name = "EraseSmooth1"
        EraseSmooth1.Size = New System.Drawing.Size(104, 23)
        EraseSmooth1.TabIndex = 26
        EraseSmooth1.Text = "1 Erase Smooth"
        '
        'DepthBufferOff
        '
        DepthBufferOff.Location = New System.Drawing.Point(104, 296)
        DepthBufferOff.Name = "DepthBufferOff"
        DepthBufferOff.Size = New System.Drawing.Size(104, 23)
        DepthBufferOff.TabIndex = 25
        DepthBufferOff.Text = "Depth Buffer Off"
        '
        'HideQuads
        '
        HideQuads.Location = New System.Drawing.Point(104, 272)
        HideQuads.Name = "HideQuads"
        HideQuads.Size = New System.Drawing.Size(104, 23)
        HideQuads.TabIndex = 24
        HideQuads.Text = "Hide Quads"
        '
        'DeleteQuads
        '
        DeleteQuads.Location = New System.Drawing.Point(104, 248)
        DeleteQuads.Name = "DeleteQuads"
        DeleteQuads.Size = New System.Drawing.Size(104, 23)
        DeleteQuads.TabIndex = 23
        DeleteQuads.Text = "Delete Quads"
        '
        'MakeSmooth2
        '
        MakeSmooth2.Location = New System.Drawing.Point(8, 344)
        MakeSmooth2.Name = "MakeSmooth2"
        MakeSmooth2.Size = New System.Drawing.Size(96, 23)
        MakeSmooth2.TabIndex = 22
        MakeSmooth2.Text = "2 Make Smooth"
        '
        'MakeSmooth1
        '
        MakeSmooth1.Location = New System.Drawing.Point(8, 320)
        MakeSmooth1.Name = "MakeSmooth1"
        MakeSmooth1.Size = New System.Drawing.Size(96, 23)
        MakeSmooth1.TabIndex = 21
        MakeSmooth1.Text = "1. Make Smooth"
        '
        'DepthBufferOn
        '
        DepthBufferOn.Location = New System.Drawing.Point(8, 296)
        DepthBufferOn.Name = "DepthBufferOn"
        DepthBufferOn.Size = New System.Drawing.Size(96, 23)
        DepthBufferOn.TabIndex = 20
        DepthBufferOn.Text = "Depth Buffer On"
        '
        'ShowQuads
        '
        ShowQuads.Location = New System.Drawing.Point(8, 272)
        ShowQuads.Name = "ShowQuads"
        ShowQuads.Size = New System.Drawing.Size(96, 23)
        ShowQuads.TabIndex = 19
        ShowQuads.Text = "Show Quads"
        '
        'MakeQuads
        '
        MakeQuads.Location = New System.Drawing.Point(8, 248)
        MakeQuads.Name = "MakeQuads"
        MakeQuads.Size = New System.Drawing.Size(96, 23)
        MakeQuads.TabIndex = 18
        MakeQuads.Text = "Make Quads"
        '
        'TriQuadNormalAngle
        '
        TriQuadNormalAngle.Location = New System.Drawing.Point(96, 224)
        TriQuadNormalAngle.Name = "TriQuadNormalAngle"
        TriQuadNormalAngle.Size = New System.Drawing.Size(40, 20)
        TriQuadNormalAngle.TabIndex = 17
        '
        'Label1
        '
        Label1.Location = New System.Drawing.Point(8, 224)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(88, 16)
        Label1.TabIndex = 16
        Label1.Text = "TriQuad Angles"
        '
        'XyzOff
        '
        XyzOff.Location = New System.Drawing.Point(104, 192)
        XyzOff.Name = "XyzOff"
        XyzOff.Size = New System.Drawing.Size(104, 23)
        XyzOff.TabIndex = 15
        XyzOff.Text = "XYZ Off"
        '
        'Perspective
        '
        Perspective.Location = New System.Drawing.Point(104, 168)
        Perspective.Name = "Perspective"
        Perspective.Size = New System.Drawing.Size(104, 23)
        Perspective.TabIndex = 14
        Perspective.Text = "Perspective"
        '
        'UseBBox
        '
        UseBBox.Location = New System.Drawing.Point(104, 144)
        UseBBox.Name = "UseBBox"
        UseBBox.Size = New System.Drawing.Size(104, 23)
        UseBBox.TabIndex = 13
        UseBBox.Text = "Use BBox"
        '
        'OnTopNo
        '
        OnTopNo.Location = New System.Drawing.Point(104, 120)
        OnTopNo.Name = "OnTopNo"
        OnTopNo.Size = New System.Drawing.Size(104, 23)
        OnTopNo.TabIndex = 12
        OnTopNo.Text = "OnTop No"
        '
        'MoveWindow2
        '
        MoveWindow2.Location = New System.Drawing.Point(104, 96)
        MoveWindow2.Name = "MoveWindow2"
        MoveWindow2.Size = New System.Drawing.Size(104, 23)
        MoveWindow2.TabIndex = 11
        MoveWindow2.Text = "2. Move Window"
        '
        'SizeWindow2
        '
        SizeWindow2.Location = New System.Drawing.Point(104, 72)
        SizeWindow2.Name = "SizeWindow2"
        SizeWindow2.Size = New System.Drawing.Size(104, 23)
        SizeWindow2.TabIndex = 10
        SizeWindow2.Text = "2. Size Window"
        '
        'HideWindow
        '
        HideWindow.Location = New System.Drawing.Point(104, 48)
        HideWindow.Name = "HideWindow"
        HideWindow.Size = New System.Drawing.Size(104, 23)
        HideWindow.TabIndex = 9
        HideWindow.Text = "Hide Window"
        '
        'XyzOn
        '
        XyzOn.Location = New System.Drawing.Point(8, 192)
        XyzOn.Name = "XyzOn"
        XyzOn.Size = New System.Drawing.Size(96, 23)
        XyzOn.TabIndex = 8
        XyzOn.Text = "XYZ On"
        '
        'Parallel
        '
        Parallel.Location = New System.Drawing.Point(8, 168)
        Parallel.Name = "Parallel"
        Parallel.Size = New System.Drawing.Size(96, 23)
        Parallel.TabIndex = 7
        Parallel.Text = "Parallel"
        '
        'UseWires
        '
        UseWires.Location = New System.Drawing.Point(8, 144)
        UseWires.Name = "UseWires"
        UseWires.Size = New System.Drawing.Size(96, 23)
        UseWires.TabIndex = 6
        UseWires.Text = "Use Wires"
        '
        'OnTopYes
        '
        OnTopYes.Location = New System.Drawing.Point(8, 120)
        OnTopYes.Name = "OnTopYes"
        OnTopYes.Size = New System.Drawing.Size(96, 23)
        OnTopYes.TabIndex = 5
        OnTopYes.Text = "OnTop Yes"
        '
        'MoveWindow1
        '
        MoveWindow1.Location = New System.Drawing.Point(8, 96)
        MoveWindow1.Name = "MoveWindow1"
        MoveWindow1.Size = New System.Drawing.Size(96, 23)
        MoveWindow1.TabIndex = 4
        MoveWindow1.Text = "1. Move Window"
        '
        'SizeWindow1
        '
        SizeWindow1.Location = New System.Drawing.Point(8, 72)
        SizeWindow1.Name = "SizeWindow1"
        SizeWindow1.Size = New System.Drawing.Size(96, 23)
        SizeWindow1.TabIndex = 3
        SizeWindow1.Text = "1. Size Window"
        '
        'ShowWindow
        '
        ShowWindow.Location = New System.Drawing.Point(8, 48)
        ShowWindow.Name = "ShowWindow"
        ShowWindow.Size = New System.Drawing.Size(96, 23)
        ShowWindow.TabIndex = 2
        ShowWindow.Text = "Show Window"
        '
        'UnparentWindow
        '
        UnparentWindow.Location = New System.Drawing.Point(104, 24)
        UnparentWindow.Name = "UnparentWindow"
        UnparentWindow.Size = New System.Drawing.Size(104, 23)
        UnparentWindow.TabIndex = 1
        UnparentWindow.Text = "Unparent Window"
        '
        'ParentWindow
        '
        ParentWindow.Location = New System.Drawing.Point(8, 24)
        ParentWindow.Name = "ParentWindow"
        ParentWindow.Size = New System.Drawing.Size(96, 23)
        ParentWindow.TabIndex = 0
        ParentWindow.Text = "Parent Window"
        '
        'GroupBox45
        '
        GroupBox45.Controls.Add(SetCameraFOV2)
        GroupBox45.Controls.Add(CameraStepFOV)
        GroupBox45.Controls.Add(SetCameraFOV1)
        GroupBox45.Controls.Add(SetCameraFieldOfView)
        GroupBox45.Controls.Add(CameraFieldOfView)
        GroupBox45.Controls.Add(GetCameraFieldOfView)
        GroupBox45.Location = New System.Drawing.Point(8, 580)
        GroupBox45.Name = "GroupBox45"
        GroupBox45.Size = New System.Drawing.Size(136, 72)
        GroupBox45.TabIndex = 8
        GroupBox45.TabStop = False
        GroupBox45.Text = "Camera FOV"
        '
        'SetCameraFOV2
        '
        SetCameraFOV2.Location = New System.Drawing.Point(88, 40)
        SetCameraFOV2.Name = "SetCameraFOV2"
        SetCameraFOV2.Size = New System.Drawing.Size(32, 20)
        SetCameraFOV2.TabIndex = 19
        SetCameraFOV2.Text = "+"
        '
        'CameraStepFOV
        '
        CameraStepFOV.Location = New System.Drawing.Point(48, 42)
        CameraStepFOV.Name = "CameraStepFOV"
        CameraStepFOV.Size = New System.Drawing.Size(32, 20)
        CameraStepFOV.TabIndex = 18
        '
        'SetCameraFOV1
        '
        SetCameraFOV1.Location = New System.Drawing.Point(8, 42)
        SetCameraFOV1.Name = "SetCameraFOV1"
        SetCameraFOV1.Size = New System.Drawing.Size(32, 20)
        SetCameraFOV1.TabIndex = 17
        SetCameraFOV1.Text = "-"
        '
        'SetCameraFieldOfView
        '
        SetCameraFieldOfView.Location = New System.Drawing.Point(88, 18)
        SetCameraFieldOfView.Name = "SetCameraFieldOfView"
        SetCameraFieldOfView.Size = New System.Drawing.Size(32, 20)
        SetCameraFieldOfView.TabIndex = 16
        SetCameraFieldOfView.Text = "Set"
        '
        'CameraFieldOfView
        '
        CameraFieldOfView.Location = New System.Drawing.Point(48, 18)
        CameraFieldOfView.Name = "CameraFieldOfView"
        CameraFieldOfView.Size = New System.Drawing.Size(32, 20)
        CameraFieldOfView.TabIndex = 15
        '
        'GetCameraFieldOfView
        '
        GetCameraFieldOfView.Location = New System.Drawing.Point(8, 18)
        GetCameraFieldOfView.Name = "GetCameraFieldOfView"
        GetCameraFieldOfView.Size = New System.Drawing.Size(32, 20)
        GetCameraFieldOfView.TabIndex = 14
        GetCameraFieldOfView.Text = "Get"
        '
        'TabPageTransfer
        '
        TabPageTransfer.Controls.Add(GroupBox85)
        TabPageTransfer.Controls.Add(UseVertexFloatTransfer)
        TabPageTransfer.Controls.Add(TransferMultiMatKnight)
        TabPageTransfer.Controls.Add(GroupBox23)
        TabPageTransfer.Controls.Add(GroupBox19)
        TabPageTransfer.Controls.Add(GroupBox18)
        TabPageTransfer.Controls.Add(GroupBox17)
        TabPageTransfer.Controls.Add(GroupBox16)
        TabPageTransfer.Location = New System.Drawing.Point(4, 40)
        TabPageTransfer.Name = "TabPageTransfer"
        TabPageTransfer.Size = New System.Drawing.Size(408, 824)
        TabPageTransfer.TabIndex = 4
        TabPageTransfer.Text = "Transfer"
        '
        'GroupBox85
        '
        GroupBox85.Controls.Add(GroupBox88)
        GroupBox85.Controls.Add(GroupBox87)
        GroupBox85.Controls.Add(GroupBox86)
        GroupBox85.Controls.Add(LayerMinMaxName)
        GroupBox85.Controls.Add(SelectNextLayer)
        GroupBox85.Controls.Add(SelectFirstLayer)
        GroupBox85.Location = New System.Drawing.Point(8, 504)
        GroupBox85.Name = "GroupBox85"
        GroupBox85.Size = New System.Drawing.Size(392, 192)
        GroupBox85.TabIndex = 13
        GroupBox85.TabStop = False
        GroupBox85.Text = "Layer Min - Max and Counts"
        '
        'GroupBox88
        '
        GroupBox88.Controls.Add(LayerTriangles)
        GroupBox88.Controls.Add(LayerLines)
        GroupBox88.Controls.Add(Label130)
        GroupBox88.Controls.Add(Label129)
        GroupBox88.Location = New System.Drawing.Point(232, 112)
        GroupBox88.Name = "GroupBox88"
        GroupBox88.Size = New System.Drawing.Size(144, 72)
        GroupBox88.TabIndex = 5
        GroupBox88.TabStop = False
        '
        'LayerTriangles
        '
        LayerTriangles.Location = New System.Drawing.Point(64, 40)
        LayerTriangles.Name = "LayerTriangles"
        LayerTriangles.ReadOnly = True
        LayerTriangles.Size = New System.Drawing.Size(72, 20)
        LayerTriangles.TabIndex = 12
        '
        'LayerLines
        '
        LayerLines.Location = New System.Drawing.Point(64, 16)
        LayerLines.Name = "LayerLines"
        LayerLines.ReadOnly = True
        LayerLines.Size = New System.Drawing.Size(72, 20)
        LayerLines.TabIndex = 11
        '
        'Label130
        '
        Label130.Location = New System.Drawing.Point(8, 40)
        Label130.Name = "Label130"
        Label130.Size = New System.Drawing.Size(56, 23)
        Label130.TabIndex = 1
        Label130.Text = "Triangles"
        '
        'Label129
        '
        Label129.Location = New System.Drawing.Point(8, 16)
        Label129.Name = "Label129"
        Label129.Size = New System.Drawing.Size(32, 23)
        Label129.TabIndex = 0
        Label129.Text = "Lines"
        '
        'GroupBox87
        '
        GroupBox87.Controls.Add(Label128)
        GroupBox87.Controls.Add(Label127)
        GroupBox87.Controls.Add(LayerMeshVerts)
        GroupBox87.Controls.Add(LayerLineVerts)
        GroupBox87.Controls.Add(Label126)
        GroupBox87.Controls.Add(LayerCloudVerts)
        GroupBox87.Location = New System.Drawing.Point(232, 8)
        GroupBox87.Name = "GroupBox87"
        GroupBox87.Size = New System.Drawing.Size(144, 96)
        GroupBox87.TabIndex = 4
        GroupBox87.TabStop = False
        GroupBox87.Text = "Vertex Count"
        '
        'Label128
        '
        Label128.Location = New System.Drawing.Point(8, 64)
        Label128.Name = "Label128"
        Label128.Size = New System.Drawing.Size(32, 23)
        Label128.TabIndex = 12
        Label128.Text = "Mesh"
        '
        'Label127
        '
        Label127.Location = New System.Drawing.Point(8, 40)
        Label127.Name = "Label127"
        Label127.Size = New System.Drawing.Size(32, 23)
        Label127.TabIndex = 11
        Label127.Text = "Line"
        '
        'LayerMeshVerts
        '
        LayerMeshVerts.Location = New System.Drawing.Point(48, 64)
        LayerMeshVerts.Name = "LayerMeshVerts"
        LayerMeshVerts.ReadOnly = True
        LayerMeshVerts.Size = New System.Drawing.Size(88, 20)
        LayerMeshVerts.TabIndex = 10
        '
        'LayerLineVerts
        '
        LayerLineVerts.Location = New System.Drawing.Point(48, 40)
        LayerLineVerts.Name = "LayerLineVerts"
        LayerLineVerts.ReadOnly = True
        LayerLineVerts.Size = New System.Drawing.Size(88, 20)
        LayerLineVerts.TabIndex = 9
        '
        'Label126
        '
        Label126.Location = New System.Drawing.Point(8, 16)
        Label126.Name = "Label126"
        Label126.Size = New System.Drawing.Size(40, 23)
        Label126.TabIndex = 8
        Label126.Text = "Cloud"
        '
        'LayerCloudVerts
        '
        LayerCloudVerts.Location = New System.Drawing.Point(48, 16)
        LayerCloudVerts.Name = "LayerCloudVerts"
        LayerCloudVerts.ReadOnly = True
        LayerCloudVerts.Size = New System.Drawing.Size(88, 20)
        LayerCloudVerts.TabIndex = 7
        '
        'GroupBox86
        '
        GroupBox86.Controls.Add(LayerMaxZ)
        GroupBox86.Controls.Add(LayerMaxY)
        GroupBox86.Controls.Add(LayerMaxX)
        GroupBox86.Controls.Add(Label125)
        GroupBox86.Controls.Add(LayerMinZ)
        GroupBox86.Controls.Add(LayerMinY)
        GroupBox86.Controls.Add(Label124)
        GroupBox86.Controls.Add(LayerMinX)
        GroupBox86.Controls.Add(Label123)
        GroupBox86.Location = New System.Drawing.Point(8, 72)
        GroupBox86.Name = "GroupBox86"
        GroupBox86.Size = New System.Drawing.Size(216, 96)
        GroupBox86.TabIndex = 3
        GroupBox86.TabStop = False
        GroupBox86.Text = "Min - Max"
        '
        'LayerMaxZ
        '
        LayerMaxZ.Location = New System.Drawing.Point(120, 64)
        LayerMaxZ.Name = "LayerMaxZ"
        LayerMaxZ.ReadOnly = True
        LayerMaxZ.Size = New System.Drawing.Size(88, 20)
        LayerMaxZ.TabIndex = 8
        '
        'LayerMaxY
        '
        LayerMaxY.Location = New System.Drawing.Point(120, 40)
        LayerMaxY.Name = "LayerMaxY"
        LayerMaxY.ReadOnly = True
        LayerMaxY.Size = New System.Drawing.Size(88, 20)
        LayerMaxY.TabIndex = 7
        '
        'LayerMaxX
        '
        LayerMaxX.Location = New System.Drawing.Point(120, 16)
        LayerMaxX.Name = "LayerMaxX"
        LayerMaxX.ReadOnly = True
        LayerMaxX.Size = New System.Drawing.Size(88, 20)
        LayerMaxX.TabIndex = 6
        '
        'Label125
        '
        Label125.Location = New System.Drawing.Point(8, 64)
        Label125.Name = "Label125"
        Label125.Size = New System.Drawing.Size(16, 16)
        Label125.TabIndex = 5
        Label125.Text = "Z"
        '
        'LayerMinZ
        '
        LayerMinZ.Location = New System.Drawing.Point(24, 64)
        LayerMinZ.Name = "LayerMinZ"
        LayerMinZ.ReadOnly = True
        LayerMinZ.Size = New System.Drawing.Size(88, 20)
        LayerMinZ.TabIndex = 4
        '
        'LayerMinY
        '
        LayerMinY.Location = New System.Drawing.Point(24, 40)
        LayerMinY.Name = "LayerMinY"
        LayerMinY.ReadOnly = True
        LayerMinY.Size = New System.Drawing.Size(88, 20)
        LayerMinY.TabIndex = 3
        '
        'Label124
        '
        Label124.Location = New System.Drawing.Point(8, 40)
        Label124.Name = "Label124"
        Label124.Size = New System.Drawing.Size(16, 16)
        Label124.TabIndex = 2
        Label124.Text = "Y"
        '
        'LayerMinX
        '
        LayerMinX.Location = New System.Drawing.Point(24, 16)
        LayerMinX.Name = "LayerMinX"
        LayerMinX.ReadOnly = True
        LayerMinX.Size = New System.Drawing.Size(88, 20)
        LayerMinX.TabIndex = 1
        '
        'Label123
        '
        Label123.Location = New System.Drawing.Point(8, 16)
        Label123.Name = "Label123"
        Label123.Size = New System.Drawing.Size(16, 16)
        Label123.TabIndex = 0
        Label123.Text = "X"
        '
        'LayerMinMaxName
        '
        LayerMinMaxName.Location = New System.Drawing.Point(8, 48)
        LayerMinMaxName.Name = "LayerMinMaxName"
        LayerMinMaxName.ReadOnly = True
        LayerMinMaxName.Size = New System.Drawing.Size(216, 20)
        LayerMinMaxName.TabIndex = 2
        '
        'SelectNextLayer
        '
        SelectNextLayer.Location = New System.Drawing.Point(120, 16)
        SelectNextLayer.Name = "SelectNextLayer"
        SelectNextLayer.Size = New System.Drawing.Size(104, 23)
        SelectNextLayer.TabIndex = 1
        SelectNextLayer.Text = "Select Next Layer"
        '
        'SelectFirstLayer
        '
        SelectFirstLayer.Location = New System.Drawing.Point(8, 16)
        SelectFirstLayer.Name = "SelectFirstLayer"
        SelectFirstLayer.Size = New System.Drawing.Size(104, 23)
        SelectFirstLayer.TabIndex = 0
        SelectFirstLayer.Text = "Select First Layer"
        '
        'UseVertexFloatTransfer
        '
        UseVertexFloatTransfer.Location = New System.Drawing.Point(208, 8)
        UseVertexFloatTransfer.Name = "UseVertexFloatTransfer"
        UseVertexFloatTransfer.Size = New System.Drawing.Size(176, 24)
        UseVertexFloatTransfer.TabIndex = 12
        UseVertexFloatTransfer.Text = "Transfer vertices as floats"
        '
        'TransferMultiMatKnight
        '
        TransferMultiMatKnight.Location = New System.Drawing.Point(8, 464)
        TransferMultiMatKnight.Name = "TransferMultiMatKnight"
        TransferMultiMatKnight.Size = New System.Drawing.Size(184, 23)
        TransferMultiMatKnight.TabIndex = 11
        TransferMultiMatKnight.Text = "Transfer MultiMat Knight to DLL"
        '
        'GroupBox23
        '
        GroupBox23.Controls.Add(TransferGreenMonk)
        GroupBox23.Controls.Add(TransferBlueMonk)
        GroupBox23.Location = New System.Drawing.Point(208, 408)
        GroupBox23.Name = "GroupBox23"
        GroupBox23.Size = New System.Drawing.Size(176, 80)
        GroupBox23.TabIndex = 10
        GroupBox23.TabStop = False
        GroupBox23.Text = "Green / Blue Monk"
        '
        'TransferGreenMonk
        '
        TransferGreenMonk.Location = New System.Drawing.Point(8, 16)
        TransferGreenMonk.Name = "TransferGreenMonk"
        TransferGreenMonk.Size = New System.Drawing.Size(160, 23)
        TransferGreenMonk.TabIndex = 5
        TransferGreenMonk.Text = "Transfer Green Monk To DLL"
        '
        'TransferBlueMonk
        '
        TransferBlueMonk.Location = New System.Drawing.Point(8, 48)
        TransferBlueMonk.Name = "TransferBlueMonk"
        TransferBlueMonk.Size = New System.Drawing.Size(160, 23)
        TransferBlueMonk.TabIndex = 4
        TransferBlueMonk.Text = "Transfer Blue Monk To DLL"
        '
        'GroupBox19
        '
        GroupBox19.Controls.Add(TransferBlueKnight)
        GroupBox19.Controls.Add(TransferGreenKnight)
        GroupBox19.Controls.Add(TransferRedKnight)
        GroupBox19.Location = New System.Drawing.Point(208, 288)
        GroupBox19.Name = "GroupBox19"
        GroupBox19.Size = New System.Drawing.Size(176, 112)
        GroupBox19.TabIndex = 9
        GroupBox19.TabStop = False
        GroupBox19.Text = "Red / Green / Blue Knights"
        '
        'TransferBlueKnight
        '
        TransferBlueKnight.Location = New System.Drawing.Point(8, 80)
        TransferBlueKnight.Name = "TransferBlueKnight"
        TransferBlueKnight.Size = New System.Drawing.Size(160, 23)
        TransferBlueKnight.TabIndex = 2
        TransferBlueKnight.Text = "Transfer Blue To DLL"
        '
        'TransferGreenKnight
        '
        TransferGreenKnight.Location = New System.Drawing.Point(8, 48)
        TransferGreenKnight.Name = "TransferGreenKnight"
        TransferGreenKnight.Size = New System.Drawing.Size(160, 23)
        TransferGreenKnight.TabIndex = 1
        TransferGreenKnight.Text = "Transfer Green To DLL"
        '
        'TransferRedKnight
        '
        TransferRedKnight.Location = New System.Drawing.Point(8, 16)
        TransferRedKnight.Name = "TransferRedKnight"
        TransferRedKnight.Size = New System.Drawing.Size(160, 23)
        TransferRedKnight.TabIndex = 0
        TransferRedKnight.Text = "Transfer Red To DLL"
        '
        'GroupBox18
        '
        GroupBox18.Controls.Add(TransferTextureSquare3)
        GroupBox18.Controls.Add(TransferTextureSquare2)
        GroupBox18.Controls.Add(TransferTextureSquare1)
        GroupBox18.Location = New System.Drawing.Point(8, 344)
        GroupBox18.Name = "GroupBox18"
        GroupBox18.Size = New System.Drawing.Size(184, 112)
        GroupBox18.TabIndex = 8
        GroupBox18.TabStop = False
        GroupBox18.Text = "Texture Square"
        '
        'TransferTextureSquare3
        '
        TransferTextureSquare3.Location = New System.Drawing.Point(8, 80)
        TransferTextureSquare3.Name = "TransferTextureSquare3"
        TransferTextureSquare3.Size = New System.Drawing.Size(160, 23)
        TransferTextureSquare3.TabIndex = 2
        TransferTextureSquare3.Text = "Test 3: Transfer To DLL"
        '
        'TransferTextureSquare2
        '
        TransferTextureSquare2.Location = New System.Drawing.Point(8, 48)
        TransferTextureSquare2.Name = "TransferTextureSquare2"
        TransferTextureSquare2.Size = New System.Drawing.Size(160, 23)
        TransferTextureSquare2.TabIndex = 1
        TransferTextureSquare2.Text = "Test 2: Transfer To Dll"
        '
        'TransferTextureSquare1
        '
        TransferTextureSquare1.Location = New System.Drawing.Point(8, 16)
        TransferTextureSquare1.Name = "TransferTextureSquare1"
        TransferTextureSquare1.Size = New System.Drawing.Size(160, 23)
        TransferTextureSquare1.TabIndex = 0
        TransferTextureSquare1.Text = "Test 1: Transfer To DLL"
        '
        'GroupBox17
        '
        GroupBox17.Controls.Add(SpecialFastTransferTo)
        GroupBox17.Controls.Add(SpecialTransferTo)
        GroupBox17.Controls.Add(Label38)
        GroupBox17.Controls.Add(Label37)
        GroupBox17.Controls.Add(SpecialFastTransferFrom)
        GroupBox17.Controls.Add(SpecialTransferFrom)
        GroupBox17.Controls.Add(Label36)
        GroupBox17.Controls.Add(Label35)
        GroupBox17.Controls.Add(Label34)
        GroupBox17.Location = New System.Drawing.Point(208, 40)
        GroupBox17.Name = "GroupBox17"
        GroupBox17.Size = New System.Drawing.Size(176, 240)
        GroupBox17.TabIndex = 7
        GroupBox17.TabStop = False
        GroupBox17.Text = "Special Transfer"
        '
        'SpecialFastTransferTo
        '
        SpecialFastTransferTo.Location = New System.Drawing.Point(8, 208)
        SpecialFastTransferTo.Name = "SpecialFastTransferTo"
        SpecialFastTransferTo.Size = New System.Drawing.Size(160, 23)
        SpecialFastTransferTo.TabIndex = 8
        SpecialFastTransferTo.Text = "Fast Transfer Data To DLL"
        '
        'SpecialTransferTo
        '
        SpecialTransferTo.Location = New System.Drawing.Point(8, 176)
        SpecialTransferTo.Name = "SpecialTransferTo"
        SpecialTransferTo.Size = New System.Drawing.Size(160, 23)
        SpecialTransferTo.TabIndex = 7
        SpecialTransferTo.Text = "Transfer Data To DLL"
        '
        'Label38
        '
        Label38.Location = New System.Drawing.Point(8, 152)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(152, 16)
        Label38.TabIndex = 6
        Label38.Text = "Divide layer using face color"
        '
        'Label37
        '
        Label37.Location = New System.Drawing.Point(8, 136)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(120, 16)
        Label37.TabIndex = 5
        Label37.Text = "Transfer data to DLL"
        '
        'SpecialFastTransferFrom
        '
        SpecialFastTransferFrom.Location = New System.Drawing.Point(8, 96)
        SpecialFastTransferFrom.Name = "SpecialFastTransferFrom"
        SpecialFastTransferFrom.Size = New System.Drawing.Size(160, 23)
        SpecialFastTransferFrom.TabIndex = 4
        SpecialFastTransferFrom.Text = "Fast Transfer Data From DLL"
        '
        'SpecialTransferFrom
        '
        SpecialTransferFrom.Location = New System.Drawing.Point(8, 64)
        SpecialTransferFrom.Name = "SpecialTransferFrom"
        SpecialTransferFrom.Size = New System.Drawing.Size(160, 23)
        SpecialTransferFrom.TabIndex = 3
        SpecialTransferFrom.Text = "Transfer Data From DLL"
        '
        'Label36
        '
        Label36.Location = New System.Drawing.Point(8, 48)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(128, 16)
        Label36.TabIndex = 2
        Label36.Text = "Transfer data from DLL"
        '
        'Label35
        '
        Label35.Location = New System.Drawing.Point(8, 32)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(144, 16)
        Label35.TabIndex = 1
        Label35.Text = "Merge layers into one layer"
        '
        'Label34
        '
        Label34.Location = New System.Drawing.Point(8, 16)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(100, 16)
        Label34.TabIndex = 0
        Label34.Text = "Save face colors"
        '
        'GroupBox16
        '
        GroupBox16.Controls.Add(UseTransparency1)
        GroupBox16.Controls.Add(UseSpecular1)
        GroupBox16.Controls.Add(UseReflection1)
        GroupBox16.Controls.Add(UseDiffuse1)
        GroupBox16.Controls.Add(UseAmbient1)
        GroupBox16.Controls.Add(TransferFromTypeFlag2)
        GroupBox16.Controls.Add(TransferFromTypeFlag1)
        GroupBox16.Controls.Add(TransferFromTypeFlag0)
        GroupBox16.Controls.Add(TransferFree)
        GroupBox16.Controls.Add(FastTransferTo)
        GroupBox16.Controls.Add(TransferTo)
        GroupBox16.Controls.Add(TransferClear)
        GroupBox16.Controls.Add(FastTransferFrom)
        GroupBox16.Controls.Add(TransferFrom)
        GroupBox16.Location = New System.Drawing.Point(8, 8)
        GroupBox16.Name = "GroupBox16"
        GroupBox16.Size = New System.Drawing.Size(184, 320)
        GroupBox16.TabIndex = 6
        GroupBox16.TabStop = False
        GroupBox16.Text = "Standard Transfer"
        '
        'UseTransparency1
        '
        UseTransparency1.Location = New System.Drawing.Point(8, 192)
        UseTransparency1.Name = "UseTransparency1"
        UseTransparency1.Size = New System.Drawing.Size(104, 24)
        UseTransparency1.TabIndex = 19
        UseTransparency1.Text = "Transparency1"
        '
        'UseSpecular1
        '
        UseSpecular1.Location = New System.Drawing.Point(88, 168)
        UseSpecular1.Name = "UseSpecular1"
        UseSpecular1.Size = New System.Drawing.Size(80, 24)
        UseSpecular1.TabIndex = 18
        UseSpecular1.Text = "Specular1"
        '
        'UseReflection1
        '
        UseReflection1.Location = New System.Drawing.Point(8, 168)
        UseReflection1.Name = "UseReflection1"
        UseReflection1.Size = New System.Drawing.Size(80, 24)
        UseReflection1.TabIndex = 17
        UseReflection1.Text = "Reflection1"
        '
        'UseDiffuse1
        '
        UseDiffuse1.Location = New System.Drawing.Point(88, 144)
        UseDiffuse1.Name = "UseDiffuse1"
        UseDiffuse1.Size = New System.Drawing.Size(72, 24)
        UseDiffuse1.TabIndex = 16
        UseDiffuse1.Text = "Diffuse1"
        '
        'UseAmbient1
        '
        UseAmbient1.Location = New System.Drawing.Point(8, 144)
        UseAmbient1.Name = "UseAmbient1"
        UseAmbient1.Size = New System.Drawing.Size(72, 24)
        UseAmbient1.TabIndex = 15
        UseAmbient1.Text = "Ambient1"
        '
        'TransferFromTypeFlag2
        '
        TransferFromTypeFlag2.Location = New System.Drawing.Point(88, 16)
        TransferFromTypeFlag2.Name = "TransferFromTypeFlag2"
        TransferFromTypeFlag2.Size = New System.Drawing.Size(72, 16)
        TransferFromTypeFlag2.TabIndex = 14
        TransferFromTypeFlag2.Text = "XYZ_UV"
        '
        'TransferFromTypeFlag1
        '
        TransferFromTypeFlag1.Location = New System.Drawing.Point(8, 32)
        TransferFromTypeFlag1.Name = "TransferFromTypeFlag1"
        TransferFromTypeFlag1.Size = New System.Drawing.Size(64, 16)
        TransferFromTypeFlag1.TabIndex = 13
        TransferFromTypeFlag1.Text = "Arrays"
        '
        'TransferFromTypeFlag0
        '
        TransferFromTypeFlag0.Location = New System.Drawing.Point(8, 16)
        TransferFromTypeFlag0.Name = "TransferFromTypeFlag0"
        TransferFromTypeFlag0.Size = New System.Drawing.Size(56, 16)
        TransferFromTypeFlag0.TabIndex = 12
        TransferFromTypeFlag0.Text = "Basic"
        '
        'TransferFree
        '
        TransferFree.Location = New System.Drawing.Point(8, 288)
        TransferFree.Name = "TransferFree"
        TransferFree.Size = New System.Drawing.Size(160, 23)
        TransferFree.TabIndex = 11
        TransferFree.Text = "Clear Data From App"
        '
        'FastTransferTo
        '
        FastTransferTo.Location = New System.Drawing.Point(8, 248)
        FastTransferTo.Name = "FastTransferTo"
        FastTransferTo.Size = New System.Drawing.Size(160, 23)
        FastTransferTo.TabIndex = 10
        FastTransferTo.Text = "Fast Transfer Data To DLL"
        '
        'TransferTo
        '
        TransferTo.Location = New System.Drawing.Point(8, 216)
        TransferTo.Name = "TransferTo"
        TransferTo.Size = New System.Drawing.Size(160, 23)
        TransferTo.TabIndex = 9
        TransferTo.Text = "Transfer Data To DLL"
        '
        'TransferClear
        '
        TransferClear.Location = New System.Drawing.Point(8, 120)
        TransferClear.Name = "TransferClear"
    End Sub

#End Region

End Class
