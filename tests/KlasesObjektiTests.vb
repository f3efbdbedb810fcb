''' <summary>
''' The rules of Hero and Enemy that the game loop rests on. Both classes load their sheets from
''' ../Images, which the build copies beside the output folder.
''' </summary>
Public Class KlasesObjektiTests

    ''' <summary>A Llama standing on the ground at X 400, as the scroll spawn places it.</summary>
    Private Function Llama() As Enemy
        Dim Spitter As New Enemy
        Spitter.Llama()
        Spitter.X = 400
        Spitter.Y = 275 - Spitter.Height - 4
        Return Spitter
    End Function

    <Fact>
    Public Sub HeroTakesOneSixthOfItsSheetAndStandsOnTheGround()
        Dim Bear As New Hero
        Assert.Equal(CShort(Bear.Bitmap.Height / 6), Bear.Height)
        Assert.Equal(275, Bear.Y + Bear.Height)
    End Sub

    <Fact>
    Public Sub EachEnemyKindCutsItsCellsFromItsSheet()
        Dim Shroom As New Enemy
        Shroom.Mushroom()
        Assert.Equal(50S, Shroom.Width)
        Assert.Equal(50S, Shroom.Height)

        Dim Spitter As Enemy = Llama()
        Assert.Equal(CShort(Spitter.Sprite.Width / 5), Spitter.Width)
        Assert.Equal(CShort(Spitter.Sprite.Height / 4), Spitter.Height)
        Assert.Equal(CByte(Spitter.bmpProj.Width / 7), Spitter.ProjectileW)
        Assert.Equal(CByte(Spitter.bmpProj.Height / 2), Spitter.ProjectileH)

        Dim Boss As New Enemy
        Boss.Dragon()
        Assert.Equal(CShort(Boss.Sprite.Width), Boss.Width)
        Assert.Equal(CShort(Boss.Sprite.Height), Boss.Height)
    End Sub

    <Fact>
    Public Sub SpotSeesTheHeroWithinSightOnEitherSideOnly()
        Dim Shroom As New Enemy
        Shroom.Mushroom()
        Shroom.X = 400
        Dim Bear As New Hero
        ' The mushroom spans 400 to 450 and sees 80 px beyond: the hero's right edge from 320,
        ' its left edge up to 530.
        Bear.X = 320 - Bear.Width
        Assert.True(Shroom.Spot(Bear))
        Bear.X -= 1
        Assert.False(Shroom.Spot(Bear))
        Assert.False(Shroom.Spotted)
        Bear.X = 530
        Assert.True(Shroom.Spot(Bear))
        Bear.X = 531
        Assert.False(Shroom.Spot(Bear))
    End Sub

    <Fact>
    Public Sub MushroomAttackHitsASpottedHeroWithinItsReachOnly()
        Dim Shroom As New Enemy
        Shroom.Mushroom()
        Shroom.X = 400
        Shroom.Y = 275 - Shroom.Height - 5
        Dim Bear As New Hero
        ' The reach is Range (50) beyond the mushroom's 400 to 450 span, and only once Spot has
        ' seen the hero and AttackBoolean is set.
        Bear.X = 500
        Assert.False(Shroom.Attack(Bear))
        Shroom.Spot(Bear)
        Assert.False(Shroom.Attack(Bear))
        Shroom.AttackBoolean = True
        Assert.True(Shroom.Attack(Bear))
        Bear.X = 501
        Assert.False(Shroom.Attack(Bear))
    End Sub

    <Fact>
    Public Sub ProjectileHitsInItsBoxToTheLeftAndMovesOnAfterEachTest()
        Dim Spitter As Enemy = Llama()
        Dim Bear As New Hero
        ' Leftward, the shot starts at the llama's left edge (400): a hero whose right edge is
        ' 395 is missed until the shot has moved 10 px.
        Bear.X = 395 - Bear.Width
        Assert.False(Spitter.Projectile(Bear, True))
        Assert.Equal(CShort(Spitter.ProjectileSpeed), Spitter.ProjectileMovement)
        Assert.True(Spitter.Projectile(Bear, True))
        Assert.Equal(CShort(2 * Spitter.ProjectileSpeed), Spitter.ProjectileMovement)
        ' A hero right of the llama is never hit by a leftward shot.
        Bear.X = 470
        Assert.False(Spitter.Projectile(Bear, True))
    End Sub

    <Fact>
    Public Sub ProjectileHitsInItsBoxToTheRight()
        Dim Spitter As Enemy = Llama()
        Dim Bear As New Hero
        Dim RightEdge As Short = Spitter.X + Spitter.Width
        Bear.X = RightEdge + Spitter.ProjectileW
        Assert.True(Spitter.Projectile(Bear, False))
        ' Now the box starts ProjectileSpeed further on, past a hero just behind it.
        Bear.X = RightEdge - Bear.Width + Spitter.ProjectileSpeed - 1
        Assert.False(Spitter.Projectile(Bear, False))
        ' Too high: the hero's feet are above the shot, 20 px below the llama's top.
        Spitter.ProjectileMovement = 0
        Bear.X = RightEdge
        Bear.Y = Spitter.Y + 19 - Bear.Height
        Assert.False(Spitter.Projectile(Bear, False))
    End Sub

    <Fact>
    Public Sub ProjectileMovementWrapsToZeroAtRangeWhenWritten()
        Dim Spitter As Enemy = Llama()
        Spitter.ProjectileMovement = Spitter.Range - 1S
        Assert.Equal(Spitter.Range - 1S, Spitter.ProjectileMovement)
        Spitter.ProjectileMovement = Spitter.Range
        Assert.Equal(0S, Spitter.ProjectileMovement)
    End Sub

    <Fact>
    Public Sub LeftComparesCentresWithATieCountingAsLeft()
        Dim Shroom As New Enemy
        Shroom.Mushroom()
        Shroom.X = 120
        Dim Bear As New Hero
        Bear.Width = Shroom.Width
        Bear.X = 120
        Assert.True(Shroom.Left(Bear))
        Bear.X = 121
        Assert.False(Shroom.Left(Bear))
        Bear.X = 119
        Assert.True(Shroom.Left(Bear))
    End Sub
End Class
