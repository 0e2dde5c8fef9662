/*
 * Converts between Windows GDI bitmap handles and GDI+ Bitmap objects, and makes greyscale copies
 * of images. Reading a handle goes through GetBitmapSize, which gets the source depth, and
 * GetBitmapBits, which uses GetDIBits to get a 32bpp buffer. CreateGdiplusBitmapFromHBITMAP then
 * copies that buffer row by row into a locked Format32bppArgb bitmap and sets the alpha channel.
 * CreateGdiplusBitmapFromHBITMAP2 instead reads the DIB section's own pixel memory and sets pixels
 * one at a time. GetHBitmap goes the other way, filling a new top-down 32bpp DIB section from the
 * locked GDI+ pixels.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;

namespace Esri.Dorvito.Common
{
    #region Windows Bitmap Structures

    /// <summary>
    /// Sequential layout keeps the marshalled field order equal to the native header; biSize must
    /// be set, through Init or by hand, before the struct is handed to GDI.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    public struct BITMAPINFOHEADER
    {
        /// <summary> 
        /// DWORD->unsighed int
        /// </summary>
        public uint biSize;
        public int biWidth;
        /// <summary>
        /// In DIB headers a positive height means rows are stored bottom-up and a negative height
        /// means top-down; the methods below rely on this sign.
        /// </summary>
        public int biHeight;
        /// <summary>  
        /// WORD->unsigned short
        /// </summary>
        public ushort biPlanes;
        public ushort biBitCount;
        /// <summary>
        /// Zero is BI_RGB, meaning uncompressed pixels.
        /// </summary>
        public uint biCompression;
        public uint biSizeImage;
        public int biXPelsPerMeter;
        public int biYPelsPerMeter;
        public uint biClrUsed;
        public uint biClrImportant;

        //修改生成器产生的构造函数，将biSize的sizeof(BITMAPINFOHEADER)，直接赋值为结构的实际大小 40
        //0x0000 0x0000 0x0028 0x0000
        public void Init()
        {
            // Marshal.SizeOf measures the marshalled layout, so the value follows the field list
            // instead of being a hard-coded constant.
            biSize = (uint)Marshal.SizeOf(this);
        }
    }

    #endregion

    #region 使用GDI

    // C# Gdi+

    // C++图像与C# GDI+图像相互转换(HBitmap,RGBQuad结构)

    // DIB (Device Independent Bitmap) 格式分成文件头BITMAPFILEHEADER和 
    // 信息头BITMAPINFOHEADER，还包括图象数据。 
    //DIB : 设备无关位图(Device Independent Bitmap)。GDI中DDB的存在十分不利于图象数据的保存。首先，对于不同的显示设备，相同分辨率下的相同图象所对应的DDB都不相同，这就很难用一个统一的格式来保存一个BMP图象文件，因此，在Windows 3.0时期，微软公司推出了另一种描述和保存视频图象文件方法，即设备无关位图DIB。所谓设备无关，就是说图象的外观几乎不取决于硬件环境，它没有使用绝对的彩色坐标而是使用相对颜色索引方式，具体的颜色由一张调色板加以描述。

    /// <summary>
    /// Windows_Bitmap结构
    /// </summary>
    internal class Native
    {
        /// <summary>
        /// Filled by GetObjectDIBSection; dsBm.bmBits is the address of the section's pixel memory
        /// and dsBmih holds its header, including the height sign.
        /// </summary>
        public struct DIBSECTION
        {
            public BITMAP dsBm;
            public BITMAPINFOHEADER dsBmih;
            /// <summary>
            /// The three bitfield masks are laid out as separate Int32 fields.
            /// </summary>
            public Int32 dsBitField1;
            public Int32 dsBitField2;
            public Int32 dsBitField3;
            public IntPtr dshSection;
            public Int32 dsOffset;
        }

        // GDI32.dll

        [DllImport("msvcrt.dll")]
        public static extern IntPtr memcpy(IntPtr dest, IntPtr src, int count);

        /// <summary>
        /// Same GetObject entry point, typed for a DIBSECTION buffer so a buffer of that size
        /// receives section details.
        /// </summary>
        [DllImport("gdi32.dll", EntryPoint = "GetObject", CharSet = CharSet.Auto)]
        public static extern int GetObjectDIBSection(IntPtr hObject, int nCount, ref DIBSECTION lpObject);

        [DllImport("gdi32.dll")]
        public static extern int GetObject(IntPtr hgdiobj, int cbBuffer, out BITMAP lpvObject);



        public const int BI_RGB = 0;
        /// <summary>
        /// DIB_RGB_COLORS tells GDI the color table holds literal RGB values rather than palette
        /// indexes.
        /// </summary>
        public const uint DIB_RGB_COLORS = 0;

        /// <summary>
        /// Returns the new bitmap handle and writes the address of its pixel memory to ppvBits; a
        /// zero hSection lets the system allocate that memory.
        /// </summary>
        [DllImport("gdi32.dll")]
        public static extern IntPtr CreateDIBSection(IntPtr hdc, [In()] ref BITMAPINFOHEADER pbmi,
                       uint pila, out IntPtr ppvBits, IntPtr hSection, uint dwOffset);

        [DllImport("GDI32.dll")]
        public static extern IntPtr CreateCompatibleDC(IntPtr hdc);

        [DllImport("gdi32.dll")]
        public static extern bool DeleteDC(IntPtr hdc);

        /// <summary>
        /// Pack = 1 gives exactly 4 bytes in blue, green, red, reserved order, which matches a
        /// 32bpp pixel in memory; this code reads and writes rgbReserved as the alpha byte.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 1)]
        public struct RGBQUAD
        {
            public byte rgbBlue;
            public byte rgbGreen;
            public byte rgbRed;
            public byte rgbReserved;
        }

        public struct BITMAP
        {
            public Int32 bmType;
            public Int32 bmWidth;
            public Int32 bmHeight;
            public Int32 bmWidthBytes;
            public Int16 bmPlanes;
            public Int16 bmBitsPixel;
            public IntPtr bmBits;
        }
    }

    public class BitmapConverter
    {
        [DllImport("gdi32.dll", ExactSpelling = true, SetLastError = true)]
        extern static IntPtr SelectObject(IntPtr hdc, IntPtr hgdiobj);

        [DllImport("gdi32.dll")]
        extern static unsafe int GetDIBits(
            IntPtr hdc, // handle to DC
            IntPtr hbmp, // handle to bitmap
            uint uStartScan, // first scan line to set
            uint cScanLines, // number of scan lines to copy
            [Out()] byte* lpvBits, // array for bitmap bits
            ref BITMAPINFOHEADER lpbmi, // bitmap data buffer
            uint uUsage // RGB or palette index
        );

        [DllImport("gdi32.dll", SetLastError = true)]
        extern static IntPtr CreateCompatibleDC(IntPtr hdc);

        [DllImport("gdi32.dll")]
        extern static bool DeleteDC(IntPtr hdc);

        static void GetBitmapSize(IntPtr hbmp, out int width, out int height, out int bitsPerPixel)
        {
            // Only the header fields are used; GetObject fills the BITMAP for the given handle.
            Native.BITMAP bmp = new Native.BITMAP();
            Int32 n = Marshal.SizeOf(bmp);
            Native.GetObject(hbmp, n, out bmp);
            width = bmp.bmWidth;
            height = bmp.bmHeight;
            bitsPerPixel = bmp.bmBitsPixel;
        }

        static unsafe byte[] GetBitmapBits(IntPtr hbmp,out BITMAPINFOHEADER bmi)
        {
            bmi = new BITMAPINFOHEADER();
            bmi.biSize = (uint)Marshal.SizeOf(bmi);
            IntPtr dc = CreateCompatibleDC(new IntPtr(0));
            // With no buffer and zero scan lines, GetDIBits only fills bmi with the bitmap's
            // format, giving its width and height.
            GetDIBits(dc, hbmp, 0, 0, null, ref bmi, 0);

            // 不能丢失原有图片的宽度大小
            int width = bmi.biWidth;
            int height = bmi.biHeight;

            // Native.RGBQUAD:32BPP
            byte[] bits = new byte[bmi.biWidth * bmi.biHeight * sizeof(Native.RGBQUAD)];

            // The header is rebuilt to ask for uncompressed 32bpp output, so GDI converts a source
            // of any depth.
            bmi.biSize = (uint)Marshal.SizeOf(bmi);
            bmi.biWidth = width;
            // The height keeps the sign returned by the first call, so the row order in bits
            // follows that header.
            bmi.biHeight = height;
            // At 4 bytes per pixel every row is already DWORD aligned, so width*height*4 bytes
            // holds the image exactly; a 16x16 bitmap needs 1024 bytes.
            bmi.biBitCount = 32;
            bmi.biPlanes = 1;
            bmi.biCompression = 0;
            bmi.biSizeImage = 0;
            bmi.biXPelsPerMeter = 0;
            bmi.biYPelsPerMeter = 0;
            bmi.biClrUsed = 0;  // or 256
            bmi.biClrImportant = 0;

            SelectObject(dc, hbmp);
            fixed(byte* bits0=bits)
            {
                // Copies every scan line into the pinned array; fixed keeps the array from moving
                // during the native write.
                GetDIBits(dc, hbmp, 0, (uint)height, bits0, ref bmi, 0);
            }

            // The memory DC is only needed while the bits are read.
            DeleteDC(dc);
            return bits;
        }

        public static Bitmap CreateGdiplusBitmapFromHBITMAP2(int bmpPtr)
        {
            // Wraps the integer handle in an IntPtr and forwards it.
            return CreateGdiplusBitmapFromHBITMAP2(new IntPtr(bmpPtr));
        }

        // 仍存在部分图象透明显示不正确的问题，主要是BPP不够，不是32位图象的问题。
        // Problem,ps of toolbar [clear] hybtn image always display transparently.
        // Reason is its bitmap is not 32BPP.
        public static unsafe Bitmap CreateGdiplusBitmapFromHBITMAP2(IntPtr hBitmap)
        {
            Native.DIBSECTION biPicture = new Native.DIBSECTION();
            Native.GetObjectDIBSection(hBitmap,Marshal.SizeOf(biPicture), ref biPicture);

            // Width and height come from the BITMAP part; pixel memory is read below as 4-byte
            // RGBQUADs.
            int wid = biPicture.dsBm.bmWidth;
            int high = biPicture.dsBm.bmHeight;

            Bitmap b=new Bitmap(wid, high, PixelFormat.Format32bppArgb);
            Native.RGBQUAD* ptr = (Native.RGBQUAD*)biPicture.dsBm.bmBits;
            for (int i = 0; i < biPicture.dsBmih.biWidth; i++)
            {
                for (int j = 0; j < high; j++)
                {
                    // A positive biHeight means bottom-up storage, so image row j is stored row
                    // high-1-j; with high = 16, j = 0 reads stored row 15, at index row*biWidth +
                    // i.
                    int t = (biPicture.dsBmih.biHeight > 0 ? high - 1 - j : j) * biPicture.dsBmih.biWidth + i;
                    // Pixels with zero alpha are not written and keep the new bitmap's initial
                    // value.
                    if (ptr[t].rgbReserved != 0)
                    {
                        b.SetPixel(i, j, Color.FromArgb(ptr[t].rgbReserved, ptr[t].rgbRed,
                            ptr[t].rgbGreen, ptr[t].rgbBlue));
                    }

                }
            }
            return b;
        }

        public static unsafe Bitmap CreateGdiplusBitmapFromHBITMAP(int bmpPtr)
        {
            return CreateGdiplusBitmapFromHBITMAP(new IntPtr(bmpPtr));
        }

        public static unsafe Bitmap CreateGdiplusBitmapFromHBITMAP(IntPtr hbmp)
        {
            // A zero handle yields null.
            if (hbmp.ToPointer() == null)
            {
                return null;
            }
            int width, height, bitsPerPixel;
            GetBitmapSize(hbmp, out width, out height, out bitsPerPixel);

            // Decided from the source's own depth, before GetBitmapBits turns the data into 32bpp.
            bool transparent = (bitsPerPixel == 32);
            BITMAPINFOHEADER bmi;
            byte[] bits = GetBitmapBits(hbmp, out bmi);
            // Replaced by the depth in the returned header, which GetBitmapBits set to 32.
            bitsPerPixel = bmi.biBitCount;

            Bitmap b = null;
            bool totalOpaque = true;

            if (bitsPerPixel == 32)
            {
                b = new Bitmap(width, height, PixelFormat.Format32bppArgb);
                Rectangle rect = new Rectangle(0, 0, width, height);
                BitmapData data = b.LockBits(rect, ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
                // Matches the unpadded row size of the GetBitmapBits buffer.
                int stride = width * 4;
                fixed (byte* pbits = bits)
                {
                    // Starts at the buffer's last row and steps back one row per pass, turning the
                    // bottom-up buffer into top-down order.
                    byte* src = pbits + stride * (height - 1);
                    for (int y = 0; y < height; y++)
                    {
                        byte* dest;
                        if (data.Stride < 0)
                            dest = (byte*)data.Scan0 + data.Stride * (-(height - y - 1));
                        else
                            dest = (byte*)data.Scan0 + data.Stride * y;
                        // Copies one full row of width*4 bytes.
                        Native.memcpy(new IntPtr(dest), new IntPtr(src), stride);
                        Native.RGBQUAD* prgba = (Native.RGBQUAD*)dest;
                        for (int x = 0; x < width; x++)
                        {
                            // A source below 32bpp has no alpha in its converted bits, so each
                            // pixel is made opaque; for a 32bpp source, any nonzero alpha shows
                            // the image carries real alpha.
                            if (!transparent)
                            {
                                prgba[x].rgbReserved = 255;
                            }
                            else if (prgba[x].rgbReserved != 0)
                            {
                                totalOpaque = false;
                            }
                        }
                        src -= stride;
                    }
                }
                // True when a 32bpp source has all alpha bytes zero, and also for every source
                // below 32bpp, since totalOpaque is only cleared in the 32bpp case.
                if (totalOpaque)
                {
                    // 完全不透明可能没有PNG图标作透明处理

                    // Much to my dismay, the alpha is *all* 0 (does not check bmiHeader even)
                    // see http://support.microsoft.com/kb/318876
                    // for more info how to fix

                    Native.RGBQUAD* ptr = (Native.RGBQUAD*)data.Scan0;
                    // The top-left pixel's color is the transparent key.
                    Native.RGBQUAD color = *ptr; //first pixel is BackColor

                    for (int y = 0; y < height; y++)
                    {
                        byte* dest;
                        if (data.Stride < 0)
                            dest = (byte*)data.Scan0 + data.Stride * (-(height - y - 1));
                        else
                            dest = (byte*)data.Scan0 + data.Stride * y;
                        Native.RGBQUAD* prgba = (Native.RGBQUAD*)dest;

                        for (int x = 0; x < width; x++)
                        {
                            // Only RGB is compared: matching pixels get alpha 0 and all others
                            // 255.
                            if (color.rgbBlue == prgba[x].rgbBlue
                                && color.rgbGreen == prgba[x].rgbGreen
                                && color.rgbRed == prgba[x].rgbRed)
                            {
                                prgba[x].rgbReserved = 0;
                            }
                            else
                            {
                                prgba[x].rgbReserved = 255;
                            }
                        }
                    }
                }
                // Unlocking writes the edited pixels back into the bitmap.
                b.UnlockBits(data);
            }
            return b;
        }

        // 将Bitmap图片对象转换为句柄
        public static unsafe IntPtr GetHBitmap(Bitmap bitmap)
        {
            // Locking as Format32bppArgb gives 4-byte pixels whatever the bitmap's own format.
            BitmapData data = bitmap.LockBits(new Rectangle(new Point(0, 0), 
                bitmap.Size), ImageLockMode.ReadOnly,PixelFormat.Format32bppArgb);

            IntPtr dc = Native.CreateCompatibleDC(new IntPtr(0));
            BITMAPINFOHEADER bi = new BITMAPINFOHEADER();
            bi.Init();
            bi.biWidth = bitmap.Width;
            // The negative height makes the DIB top-down, so its row order matches the locked data
            // and a flat copy keeps rows in place.
            bi.biHeight = -bitmap.Height;
            bi.biPlanes = 1;
            bi.biBitCount = 32;
            bi.biCompression = 0;
            bi.biSizeImage = 0;
            bi.biXPelsPerMeter = 0;
            bi.biYPelsPerMeter = 0;
            bi.biClrUsed = 0;
            bi.biClrImportant = 0;
            IntPtr bits;

            // Fix transparency problem on some icons
            IntPtr p = data.Scan0;
            // Pixels are read as 32-bit ints; masking with 0xFFFFFF keeps blue, green and red and
            // drops the alpha byte.
            int* pc = (int*)p;

            // Reason: PNG icons without transparent may have user-defined transparent pixel,
            //  Windows just okay, but C# cannot. Noted that C# cannot deal the special-case
            //  where some pixels have invalid alpha along with color bits.
            long firstpixel = *pc & 0xFFFFFF;

            // The returned handle goes to the caller; bits receives the DIB's pixel memory, filled
            // below.
            IntPtr hbitmap = Native.CreateDIBSection(dc, ref bi, Native.DIB_RGB_COLORS,
                out bits, new IntPtr(0), 0);

            // A source with an alpha channel is copied unchanged, width*height*4 bytes.
            if ((bitmap.PixelFormat & PixelFormat.Alpha) == PixelFormat.Alpha)
            {
                // The bitmap is 32bpp with alpha channel.
                Native.memcpy(bits, data.Scan0, bitmap.Width * bitmap.Height * 4);
            }
            else
            {
                // BitmapData format is always 32-bits at this point
                for (long count = 0; count < bitmap.Width * bitmap.Height; count++)
                {
                    // count walks pixels in row order; a pixel whose RGB equals the top-left
                    // pixel's becomes 0, transparent black, and any other is copied as is.
                    int pcc = pc[count];
                    if ((pcc & 0xFFFFFF) == firstpixel)
                        pcc = 0;
                    *(int*)((long)bits + count * 4) = pcc;
                }
            }

            // The memory DC was only needed for CreateDIBSection.
            bitmap.UnlockBits(data);
            Native.DeleteDC(dc);
            return hbitmap;
        }
    }

    #endregion

    #region 图象格式转换

    public class ImageUtils
    {
        /// <summary>
        /// 根据指定图像转换为灰度图像
        /// </summary>
        /// <param name="imgIn">图像</param>
        /// <returns>转换的到的图像</returns>
        public static Image Convert2Greyscale(Image imgIn)
        {
            try
            {
                // A non-Bitmap input becomes null through the as cast, so the conversion throws,
                // and the catch returns the input unchanged.
                return Convert2GreyscaleBmp(imgIn as Bitmap);
            }
            catch (Exception)
            {
            }
            return imgIn;
        }

        private static Bitmap Convert2GreyscaleBmp(Bitmap BitmapIn)
        {
            Bitmap bmid = new Bitmap(BitmapIn.Width, BitmapIn.Height);
            Graphics gs = Graphics.FromImage(bmid);
            // Each output channel gets 0.3R + 0.59G + 0.11B and alpha passes through; (200, 100,
            // 50) gives 60 + 59 + 5.5 = 124.5 for all three channels.
            System.Drawing.Imaging.ColorMatrix cm = new System.Drawing.Imaging.ColorMatrix(
                 new[]
                    {
                        new[]{.3f, .3f, .3f, 0, 0},
                        new[]{.59f, .59f, .59f, 0, 0},
                        new[]{.11f, .11f, .11f, 0, 0},
                        new float[]{0, 0, 0, 1, 0},
                        new float[]{0, 0, 0, 0, 1}  
                    });
            //叉数组   
            System.Drawing.Imaging.ImageAttributes imgatr = new System.Drawing.Imaging.ImageAttributes();
            //声明ImageAttributes对象   
            imgatr.SetColorMatrix(cm);
            //增加颜色矩阵到graphics对象
            gs.DrawImage(BitmapIn, new Rectangle(0, 0, BitmapIn.Width, BitmapIn.Height),
                        0, 0, BitmapIn.Width, BitmapIn.Height, GraphicsUnit.Pixel, imgatr);
            //在GDI+中绘出新图
            gs.Dispose();
            // The input is left untouched and the caller owns the new bitmap.
            return bmid;
        }

    }

    #endregion


}
