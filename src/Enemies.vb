''' <summary>
''' The 48 by 32 enemy preview that Screen.DrawEnemies draws into; the main window shows
''' EnemyBitmap.
''' </summary>
Module Enemies
    Public EnemyBitmap As New Bitmap(48, 32)
    Public GEnemies As Graphics = Graphics.FromImage(EnemyBitmap)
End Module
