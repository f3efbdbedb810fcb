''' <summary>
''' Hero and Enemy hold the state of a player character and its opponents: sprite bitmaps, hit
''' points, attack power, frame counts, position and size in pixels, all read and written through
''' plain properties. An Enemy gets its stats from one of the setup subs Mushroom, Llama or Dragon,
''' which must be called before the enemy is used. Each frame's checks then take a Hero and compare
''' rectangles built from its X, Y, Width and Height. Spot stores its result in a flag that Attack
''' reads, so Spot has to run before Attack, and Attack also needs AttackBoolean set to True.
''' Projectile both tests a hit and moves the projectile on by ProjectileSpeed.
''' </summary>
Public Class Hero

    ''' <summary>
    ''' Field initializers run in declaration order, so this load must stay above the height
    ''' calculation that reads bmpHero. The path is relative to the working directory, and the
    ''' Bitmap constructor throws if the file cannot be opened.
    ''' </summary>
    Private bmpHero As Bitmap = New Bitmap("../Images/bear.png")
    Private intHP As Integer = 200
    Private blnInvincible As Boolean = False
    Private shtAttack As Short = 50
    Private shtRange As Short = 25
    Private shtWalkFrames As Short = 7
    Private shtJumpFrames As Short = 5
    Private shtAttackFrames As Short = 3
    Private shtSpriteVariations As Short = 6
    Private shtW As Short = 35
    ''' <summary>
    ''' One sprite row is the sheet height split into six variations, rounded when converted to
    ''' Short. For example, a 300 px tall sheet gives 50.
    ''' </summary>
    Private shtH As Short = bmpHero.Height / shtSpriteVariations
    Private shtX As Short = 5
    ''' <summary>
    ''' Puts the hero's bottom edge at y = 275. With a height of 50 the hero starts at Y = 225.
    ''' </summary>
    Private shtY As Short = 275 - shtH
    ''' <summary>
    ''' Starts at 0 because it has no initializer.
    ''' </summary>
    Private intPoints As Integer


    Public Property Bitmap() As Bitmap
        Get
            Return bmpHero
        End Get
        Set(ByVal Value As Bitmap)
            bmpHero = Value
            ' Pure green (0,255,0) is keyed out only for bitmaps assigned through this setter. The
            ' bitmap loaded at construction keeps its colours as loaded. MakeTransparent changes
            ' the bitmap object itself, so the caller's reference sees the change too.
            bmpHero.MakeTransparent(Color.FromArgb(0, 255, 0))
        End Set
    End Property
    Public Property Width() As Short
        Get
            Return shtW
        End Get
        Set(ByVal Value As Short)
            shtW = Value
        End Set
    End Property
    Public Property Height() As Short
        Get
            Return shtH
        End Get
        Set(ByVal Value As Short)
            shtH = Value
        End Set
    End Property
    Public Property X() As Short
        Get
            Return shtX
        End Get
        Set(ByVal Value As Short)
            shtX = Value
        End Set
    End Property
    Public Property Y() As Short
        Get
            Return shtY
        End Get
        Set(ByVal Value As Short)
            shtY = Value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored as an Integer but exposed as a Short. Reading it converts back, which
    ''' throws OverflowException for values above 32767.
    ''' </summary>
    Public Property HP() As Short
        Get
            Return intHP
        End Get
        Set(ByVal Value As Short)
            intHP = Value
        End Set
    End Property
    Public Property Invincibility() As Boolean
        Get
            Return blnInvincible
        End Get
        Set(ByVal Value As Boolean)
            blnInvincible = Value
        End Set
    End Property
    Public Property Power() As Short
        Get
            Return shtAttack
        End Get
        Set(ByVal Value As Short)
            shtAttack = Value
        End Set
    End Property
    Public Property Range() As Short
        Get
            Return shtRange
        End Get
        Set(ByVal Value As Short)
            shtRange = Value
        End Set
    End Property
    Public Property WalkFrames() As Short
        Get
            Return shtWalkFrames
        End Get
        Set(ByVal Value As Short)
            shtWalkFrames = Value
        End Set
    End Property
    Public Property JumpFrames() As Short
        Get
            Return shtJumpFrames
        End Get
        Set(ByVal Value As Short)
            shtJumpFrames = Value
        End Set
    End Property
    Public Property AttackFrames() As Short
        Get
            Return shtAttackFrames
        End Get
        Set(ByVal Value As Short)
            shtAttackFrames = Value
        End Set
    End Property
    Public Property Points() As Integer
        Get
            Return intPoints
        End Get
        Set(ByVal Value As Integer)
            intPoints = Value
        End Set
    End Property

End Class
Public Class Enemy

    Private bmpEnemy As Bitmap
    ''' <summary>
    ''' Attack branches on this exact string, so an enemy that has not been set up keeps "Blank" and
    ''' never attacks.
    ''' </summary>
    Private strName As String = "Blank"
    Private shtHP As Short
    Private shtAttack As Short
    Private bytAttackRate As Byte
    Private bytAttackStall As Byte
    ''' <summary>
    ''' Attack checks for a hit only while this is True; nothing in this class sets it.
    ''' </summary>
    Private blnAtk As Boolean = False
    Private strDirection As String
    ''' <summary>
    ''' How far the projectile has travelled from the enemy's edge, in pixels.
    ''' </summary>
    Private shtProjMove As Short
    Private bytProjSpeed As Byte
    Private blnFire As Boolean = False
    Private shtSight As Short
    Private blnSpotted As Boolean = False
    ''' <summary>
    ''' Every setup sub resets this to False.
    ''' </summary>
    Private blnLiving As Boolean = False
    Private blnAttacking As Boolean = False
    Private shtRange As Short
    Private shtW As Short
    Private shtH As Short
    Private shtX As Short
    Private shtY As Short
    Private shtWalkFrames As Short
    Private shtAttackFrames As Short
    Private bmpProjectile As Bitmap
    Private bytProjectileW As Byte
    Private bytProjectileH As Byte
    Private intPoints As Integer


    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property
    Public Property Width() As Short
        Get
            Return shtW
        End Get
        Set(ByVal Value As Short)
            shtW = Value
        End Set
    End Property
    Public Property Height() As Short
        Get
            Return shtH
        End Get
        Set(ByVal Value As Short)
            shtH = Value
        End Set
    End Property
    Public Property X() As Short
        Get
            Return shtX
        End Get
        Set(ByVal Value As Short)
            shtX = Value
        End Set
    End Property
    Public Property Y() As Short
        Get
            Return shtY
        End Get
        Set(ByVal Value As Short)
            shtY = Value
        End Set
    End Property
    Public Property HP() As Short
        Get
            Return shtHP
        End Get
        Set(ByVal Value As Short)
            shtHP = Value
        End Set
    End Property
    Public Property Power() As Short
        Get
            Return shtAttack
        End Get
        Set(ByVal Value As Short)
            shtAttack = Value

        End Set
    End Property
    Public Property AttackRate() As Byte
        Get
            Return bytAttackRate
        End Get
        Set(ByVal Value As Byte)
            bytAttackRate = Value
        End Set
    End Property
    Public Property AttackStall() As Byte
        Get
            Return bytAttackStall
        End Get
        Set(ByVal Value As Byte)
            bytAttackStall = Value
        End Set
    End Property
    Public Property AttackBoolean() As Boolean
        Get
            Return blnAtk
        End Get
        Set(ByVal Value As Boolean)
            blnAtk = Value
        End Set
    End Property
    Public Property Attacking() As Boolean
        Get
            Return blnAttacking
        End Get
        Set(ByVal Value As Boolean)
            blnAttacking = Value
        End Set
    End Property
    Public Property Direction() As String
        Get
            Return strDirection
        End Get
        Set(ByVal Value As String)
            strDirection = Value
        End Set
    End Property
    Public Property ProjectileMovement() As Short
        Get
            Return shtProjMove
        End Get
        Set(ByVal Value As Short)
            shtProjMove = Value
            ' Wraps the travel back to 0 once it reaches Range. This happens only on assignment
            ' through this property; Projectile adds to the field directly, so the wrap is skipped
            ' there.
            If shtProjMove >= shtRange Then
                shtProjMove = 0
            End If
        End Set
    End Property
    Public Property ProjectileSpeed() As Byte
        Get
            Return bytProjSpeed
        End Get
        Set(ByVal Value As Byte)
            bytProjSpeed = Value
        End Set
    End Property
    Public Property FireBoolean() As Boolean
        Get
            Return blnFire
        End Get
        Set(ByVal Value As Boolean)
            blnFire = Value
        End Set
    End Property
    Public Property Sight() As Short
        Get
            Return shtSight
        End Get
        Set(ByVal Value As Short)
            shtSight = Value
        End Set
    End Property
    Public Property Spotted() As Boolean
        Get
            Return blnSpotted
        End Get
        Set(ByVal Value As Boolean)
            blnSpotted = Value
        End Set
    End Property
    Public Property Range() As Short
        Get
            Return shtRange
        End Get
        Set(ByVal Value As Short)
            shtRange = Value
        End Set
    End Property
    Public Property Living() As Boolean
        Get
            Return blnLiving
        End Get
        Set(ByVal Value As Boolean)
            blnLiving = Value
        End Set
    End Property
    Public Property WalkFrames() As Short
        Get
            Return shtWalkFrames
        End Get
        Set(ByVal Value As Short)
            shtWalkFrames = Value
        End Set
    End Property
    Public Property AttackFrames() As Short
        Get
            Return shtAttackFrames
        End Get
        Set(ByVal Value As Short)
            shtAttackFrames = Value
        End Set
    End Property
    Public Property Sprite() As Bitmap
        Get
            Return bmpEnemy
        End Get
        Set(ByVal Value As Bitmap)
            bmpEnemy = Value
        End Set
    End Property
    Public Property bmpProj() As Bitmap
        Get
            Return bmpProjectile
        End Get
        Set(ByVal Value As Bitmap)
            bmpProjectile = Value
        End Set
    End Property
    Public Property ProjectileH() As Byte
        Get
            Return bytProjectileH
        End Get
        Set(ByVal Value As Byte)
            bytProjectileH = Value
        End Set
    End Property
    Public Property ProjectileW() As Byte
        Get
            Return bytProjectileW
        End Get
        Set(ByVal Value As Byte)
            bytProjectileW = Value
        End Set
    End Property
    Public Property Points() As Integer
        Get
            Return intPoints
        End Get
        Set(ByVal Value As Integer)
            intPoints = Value
        End Set
    End Property


    ''' <summary>
    ''' The frame is a fixed 50×50 and no projectile fields are set, so ProjectileSpeed keeps its
    ''' earlier value (0 on a new Enemy).
    ''' </summary>
    Public Sub Mushroom()
        bmpEnemy = New Bitmap("../Images/shroom.png")
        strName = "Mushroom"
        shtHP = 50
        shtAttack = 15
        bytAttackRate = 50
        shtRange = 50
        shtSight = 80
        shtW = 50
        shtH = 50
        blnLiving = False
        shtWalkFrames = 4
        blnAttacking = False
        intPoints = 50
    End Sub
    ''' <summary>
    ''' The Llama sheet is treated as 5 frames across by 4 rows, so a 500×400 image gives 100×100
    ''' frames. The projectile sheet is 7 across by 2 high, and each frame size must fit in a Byte
    ''' (0–255) or the conversion throws.
    ''' </summary>
    Public Sub Llama()
        bmpEnemy = New Bitmap("../Images/Llama.png")
        strName = "Llama"
        shtHP = 50
        shtAttack = 10
        bytAttackRate = 200
        bytProjSpeed = 10
        shtRange = 300
        shtSight = 300
        shtW = (bmpEnemy.Width / 5)
        shtH = (bmpEnemy.Height / 4)
        blnLiving = False
        blnAttacking = False
        bmpProjectile = New Bitmap("../Images/Projectile.png")
        bytProjectileW = bmpProjectile.Width / 7
        bytProjectileH = bmpProjectile.Height / 2
        intPoints = 100
    End Sub
    ''' <summary>
    ''' The whole image is used as one frame. Points and WalkFrames are not set, so they keep their
    ''' earlier values.
    ''' </summary>
    Public Sub Dragon()
        bmpEnemy = New Bitmap("../Images/shroom.png")
        strName = "Dragon"
        shtHP = 1000
        shtAttack = 35
        bytAttackRate = 40
        shtRange = 110
        shtSight = 400
        shtW = bmpEnemy.Width
        shtH = bmpEnemy.Height
        blnLiving = False
        blnAttacking = False
    End Sub

    ''' <summary>
    ''' Checks horizontal overlap only. The enemy's span is widened by Sight on both sides, and Y is
    ''' ignored. Example: X = 400, W = 50, Sight = 80 gives a zone from 320 to 530, and a hero at X
    ''' = 290 with Width 35 reaches 325, so it is spotted. The result is stored for Attack as well
    ''' as returned.
    ''' </summary>
    Public Function Spot(ByRef Hero As Hero) As Boolean
        If (Hero.X + Hero.Width) >= (shtX - shtSight) And Hero.X <= (shtX + shtW + shtSight) Then
            blnSpotted = True
        Else
            blnSpotted = False
        End If
        Return blnSpotted
    End Function

    ''' <summary>
    ''' Left picks which side of the enemy the projectile travels from. The projectile's box is
    ''' ProjectileW wide, and its vertical band runs from Y + 20 down to Y + ProjectileH. A hit
    ''' needs the hero's box to overlap that box on both axes.
    ''' </summary>
    Public Function Projectile(ByRef Hero As Hero, ByVal Left As Boolean) As Boolean
        Projectile = False
        If Left = True Then
            ' Going left, the box starts at the enemy's left edge minus the travel and reaches
            ' ProjectileW to the right. With X = 600, travel 0 and width 20, it covers 600–620.
            If Hero.X <= (shtX - shtProjMove + ProjectileW) And ((Hero.X + Hero.Width) >= (shtX - shtProjMove)) And Hero.Y <= (shtY + bytProjectileH) And (Hero.Y + Hero.Height) >= (shtY + 20) Then
                Projectile = True
            End If
        Else
            ' Going right, the box starts at the enemy's right edge (X + W) plus the travel.
            If Hero.X <= ((shtX + shtW) + shtProjMove) + bytProjectileW And ((Hero.X + Hero.Width) >= (shtX + shtW + shtProjMove)) And Hero.Y <= (shtY + bytProjectileH) And (Hero.Y + Hero.Height) >= (shtY + 20) Then
                Projectile = True
            End If
        End If

        ' The hit test above uses the position from before this step. Travel advances whether or
        ' not the projectile hit.
        shtProjMove = shtProjMove + bytProjSpeed
    End Function
    ''' <summary>
    ''' Returns False unless the last Spot call found the hero and AttackBoolean is True. A Llama
    ''' always gets False here.
    ''' </summary>
    Public Function Attack(ByRef Hero As Hero) As Boolean
        Dim blnAttack As Boolean = False
        If blnSpotted = True Then
            If blnAtk = True Then
                If strName = "Llama" Then

                ElseIf strName = "Mushroom" Then
                    ' The Mushroom's reach extends Range past each side of its body. Vertically,
                    ' only the hero's bottom edge is checked, against Range above the mushroom's
                    ' Y. Example: X = 400, W = 50, Range = 50 accepts a hero whose span touches
                    ' 350–500.
                    If Hero.X <= (shtX + shtW + shtRange) And (Hero.X + Hero.Width) >= (shtX - shtRange) And (Hero.Y + Hero.Height) >= (shtY - shtRange) Then
                        blnAttack = True
                    Else
                        blnAttack = False
                    End If
                ElseIf strName = "Dragon" Then


                    ' "Right" checks only that the hero's left edge is within Range past the
                    ' dragon's right edge, and "Left" mirrors that. "Center" needs overlap with
                    ' the dragon's body. Any other Direction, including Nothing, gives False.
                    If strDirection = "Right" Then
                        If Hero.X <= (shtX + shtW + shtRange) Then blnAttack = True
                    ElseIf strDirection = "Left" Then
                        If (Hero.X + Hero.Width) >= (shtX - shtRange) Then blnAttack = True
                    ElseIf strDirection = "Center" Then
                        If (Hero.X + Hero.Width) >= shtX And Hero.X <= (shtX + shtW) Then blnAttack = True
                    End If
                End If
            End If
        End If
        Return blnAttack
    End Function

    Public Function Left(ByRef Hero As Hero) As Boolean
        ' Compares horizontal centres, and the division keeps half pixels. A hero at X = 100 with
        ' Width 35 has its centre at 117.5, which ties with an enemy at X = 117 and W = 1 and
        ' gives True. The two branches cover every case, so a result is always set.
        If Hero.X + Hero.Width / 2 <= shtX + shtW / 2 Then
            Left = True
        ElseIf Hero.X + Hero.Width / 2 > shtX + shtW / 2 Then
            Left = False
        End If
    End Function
End Class
