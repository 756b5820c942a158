/// <summary>
/// Draws a simple house in the Small Basic graphics window: an outlined wall, an orange door, a
/// light-blue window, a chimney outline and a gray roof. Later shapes paint over earlier ones, so
/// the order of the calls sets what stays visible.
/// </summary>
internal sealed class _SmallBasicProgram
{
    internal static void _Main()
    {
        // BeginProgram runs before any GraphicsWindow call and pairs with EndProgram at the end.
        Microsoft.SmallBasic.Library.Internal.SmallBasicApplication.BeginProgram();
        Microsoft.SmallBasic.Library.GraphicsWindow.Title = (Microsoft.SmallBasic.Library.Primitive)"House";
        // Wall spans x 30 to 110 and y 50 to 90 (80 wide, 40 high); its top edge at y 50 is the
        // roof's base.
        Microsoft.SmallBasic.Library.GraphicsWindow.DrawRectangle((Microsoft.SmallBasic.Library.Primitive)30d , (Microsoft.SmallBasic.Library.Primitive)50d , (Microsoft.SmallBasic.Library.Primitive)80d , (Microsoft.SmallBasic.Library.Primitive)40d);
        Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = (Microsoft.SmallBasic.Library.Primitive)"Orange";
        // Each fill is followed by a same-bounds outline, so the border is drawn over the fill;
        // door bottom 60+30=90 meets the wall's bottom.
        Microsoft.SmallBasic.Library.GraphicsWindow.FillRectangle((Microsoft.SmallBasic.Library.Primitive)40d , (Microsoft.SmallBasic.Library.Primitive)60d , (Microsoft.SmallBasic.Library.Primitive)20d , (Microsoft.SmallBasic.Library.Primitive)30d);
        Microsoft.SmallBasic.Library.GraphicsWindow.DrawRectangle((Microsoft.SmallBasic.Library.Primitive)40d , (Microsoft.SmallBasic.Library.Primitive)60d , (Microsoft.SmallBasic.Library.Primitive)20d , (Microsoft.SmallBasic.Library.Primitive)30d);
        Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = (Microsoft.SmallBasic.Library.Primitive)"LightBlue";
        // Window covers x 80 to 100 and y 60 to 80.
        Microsoft.SmallBasic.Library.GraphicsWindow.FillRectangle((Microsoft.SmallBasic.Library.Primitive)80d , (Microsoft.SmallBasic.Library.Primitive)60d , (Microsoft.SmallBasic.Library.Primitive)20d , (Microsoft.SmallBasic.Library.Primitive)20d);
        Microsoft.SmallBasic.Library.GraphicsWindow.DrawRectangle((Microsoft.SmallBasic.Library.Primitive)80d , (Microsoft.SmallBasic.Library.Primitive)60d , (Microsoft.SmallBasic.Library.Primitive)20d , (Microsoft.SmallBasic.Library.Primitive)20d);
        // Chimney spans x 100 to 110 and y 20 to 50, drawn before the roof so the roof fill covers
        // its lower part, e.g. the slope passes (100,40).
        Microsoft.SmallBasic.Library.GraphicsWindow.DrawRectangle((Microsoft.SmallBasic.Library.Primitive)100d , (Microsoft.SmallBasic.Library.Primitive)20d , (Microsoft.SmallBasic.Library.Primitive)10d , (Microsoft.SmallBasic.Library.Primitive)30d);
        Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = (Microsoft.SmallBasic.Library.Primitive)"Gray";
        // Apex x 70 is the midpoint of the wall's 30 to 110 span, centring the roof.
        Microsoft.SmallBasic.Library.GraphicsWindow.FillTriangle((Microsoft.SmallBasic.Library.Primitive)30d , (Microsoft.SmallBasic.Library.Primitive)50d , (Microsoft.SmallBasic.Library.Primitive)70d , (Microsoft.SmallBasic.Library.Primitive)10d , (Microsoft.SmallBasic.Library.Primitive)110d , (Microsoft.SmallBasic.Library.Primitive)50d);
        Microsoft.SmallBasic.Library.GraphicsWindow.DrawTriangle((Microsoft.SmallBasic.Library.Primitive)30d , (Microsoft.SmallBasic.Library.Primitive)50d , (Microsoft.SmallBasic.Library.Primitive)70d , (Microsoft.SmallBasic.Library.Primitive)10d , (Microsoft.SmallBasic.Library.Primitive)110d , (Microsoft.SmallBasic.Library.Primitive)50d);
        Microsoft.SmallBasic.Library.TextWindow.PauseIfVisible();
        Microsoft.SmallBasic.Library.Internal.SmallBasicApplication.EndProgram();
    }
    
}
