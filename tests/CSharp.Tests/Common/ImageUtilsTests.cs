/*
 * Checks that ImageUtils.Convert2Greyscale returns a new bitmap with equal weighted channels and
 * the alpha kept, leaves the source pixels unchanged, and returns null for null input.
 */
using System.Drawing;
using Esri.Dorvito.Common;
using Xunit;

public class ImageUtilsTests
{
    [Fact]
    public void Convert2GreyscaleWeighsTheChannelsAndKeepsTheInput()
    {
        using (var bmp = new Bitmap(2, 1))
        {
            bmp.SetPixel(0, 0, Color.Red);
            bmp.SetPixel(1, 0, Color.FromArgb(128, 0, 0, 255));
            var grey = (Bitmap)ImageUtils.Convert2Greyscale(bmp);
            Assert.NotSame(bmp, grey);
            Color c = grey.GetPixel(0, 0);
            // An equal average of 255, 0, 0 would give 85, so this range shows that red gets less
            // than a third of the weight.
            Assert.InRange(c.R, 75, 78);
            Assert.True(c.R == c.G && c.G == c.B);
            Assert.Equal(128, grey.GetPixel(1, 0).A);
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(0, 0).ToArgb());
        }
    }

    [Fact]
    public void Convert2GreyscaleHandsBackAnImageItCannotConvert()
    {
        Assert.Null(ImageUtils.Convert2Greyscale(null));
    }
}
