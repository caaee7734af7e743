/*
 * Captures a rectangle of a window's device context and returns it as the bytes of an uncompressed
 * bitmap file, which the public methods return as they are, wrap in a Bitmap or write to a file.
 * Both CreateScreenCapture overloads take the same steps: build a bitmap info header for the
 * requested size and depth, create a DIB section from it, select that into a memory DC, blit the
 * area into it, then copy out the pixels behind a 14-byte file header and the 40-byte info header.
 * The overloads differ only in the bit count, fixed at 24 in one and taken from BitSizes in the
 * other.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;
using System.Runtime.InteropServices;
using System.Drawing;

namespace CustomControls
{
    public class Drawing
    {
        #region Flags
        /// <summary>
        /// Passed to LocalAlloc to ask for fixed memory that is zero-filled.
        /// </summary>
        internal const int GPTR = 0x40;
        /// <summary>
        /// Raster operation for BitBlt that copies the source pixels to the destination unchanged.
        /// </summary>
        internal const int SRCCOPY = 0x00CC0020;
        #endregion

        #region Screen capture
        /// <summary>
        /// The sequential fields add up to 40 bytes (three 4-byte values, two 2-byte values, then
        /// six 4-byte values), which is the size Marshal.SizeOf reports and the 40 in the 54-byte
        /// pixel offset.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        public struct BITMAPINFOHEADER
        {
            public uint biSize;
            public int biWidth, biHeight;
            public ushort biPlanes, biBitCount;
            public uint biCompression, biSizeImage;
            public int biXPelsPerMeter, biYPelsPerMeter;
            public uint biClrUsed, biClrImportant;
        }
        /// <summary>
        /// Never marshaled as a whole: with a ushort before a uint the default layout would get
        /// padding, so CreateScreenCapture writes the fields by hand at the packed offsets 0, 2 and
        /// 10 to keep this header at 14 bytes.
        /// </summary>
        struct BITMAPFILEHEADER
        {
            public ushort bfType;
            public uint bfSize;
            public ushort bfReserved1, bfReserved2;
            public uint bfOffBits;
        }
        struct RECT
        {
            public int left, top, right, bottom;
        }
#region DLL Imports
        [DllImport("coredll", EntryPoint = "LocalAlloc")]
        private static extern IntPtr LocalAlloc(int flags, int size);
        [DllImport("coredll", EntryPoint = "GetWindowRect")]
        private static extern int GetWindowRect(IntPtr hWnd, IntPtr lpRect);
        [DllImport("Coredll.dll", EntryPoint = "GetDC")]
        private static extern IntPtr GetDC(IntPtr hWnd);
        [DllImport("Coredll.dll", EntryPoint = "CreateCompatibleDC")]
        private static extern IntPtr CreateCompatibleDC(IntPtr hdc);
        [DllImport("coredll.dll", EntryPoint = "CreateDIBSection")]
        private static extern IntPtr CreateDIBSection(IntPtr hdc, IntPtr hdr, uint colors, ref IntPtr pBits, IntPtr hFile, uint offset);
        [DllImport("coredll", EntryPoint = "SelectObject")]
        private static extern IntPtr SelectObject(IntPtr hDC, IntPtr hObject);
        [DllImport("coredll.dll", EntryPoint = "BitBlt")]
        private static extern int BitBlt(IntPtr hdcDest, int nXDest, int nYDest, int nWidth, int nHeight, IntPtr hdcSrc, int nXSrc, int nYSrc, uint dwRop);
        [DllImport("coredll", EntryPoint = "LocalFree")]
        private static extern void LocalFree(IntPtr p);
        [DllImport("coredll", EntryPoint = "DeleteDC")]
        private static extern int DeleteDC(IntPtr hdc);
        [DllImport("coredll.dll", EntryPoint = "ReleaseDC")]
        private static extern void ReleaseDC(IntPtr hWnd, IntPtr hDC);
        [DllImport("coredll", EntryPoint = "DeleteObject")]
        public static extern IntPtr DeleteObject(IntPtr hObject);
#endregion
        /// <summary>
        /// Capture the given area of the window as bitmap file bytes
        /// </summary>
        public static byte[] ScreenCaptureBytes(IntPtr hReal, Rectangle rect)
        {
            return CreateScreenCapture(hReal, rect);
        }
        /// <summary>
        /// Capture the given area of the window and return a Bitmap -- BitSize is 24
        /// </summary>
        public static Bitmap ScreenCapture(IntPtr hReal, Rectangle rect)
        {
            byte[] MyData1 = CreateScreenCapture(hReal, rect);

            if (MyData1.Length > 0)
            {
                // The stream stays open: the Bitmap reads from it for as long as it lives.
                MemoryStream ms = new MemoryStream(MyData1);
                Bitmap BIT = new Bitmap(ms);
                return BIT;
            }
            else
            {
                return null;
            }
        }
        /// <summary>
        /// Captures the given area of the window to a file.  FileName can be a partial path.  Captures using a 24bit format
        /// </summary>
        public static bool ScreenCapture(IntPtr hReal, string FileName, Rectangle rect)
        {
            byte[] MyData1 = CreateScreenCapture(hReal, rect);

            if (MyData1.Length > 0)
            {
                // FileMode.Create replaces an existing file of the same name, so the file holds
                // exactly this capture.
                FileStream MyStream = new FileStream(FileName, System.IO.FileMode.Create);
                MyStream.Write(MyData1, 0, MyData1.Length);
                MyStream.Flush();
                MyStream.Close();
                return true;
            }

            return false;
        }
        /// <summary>
        /// Captures the given area of the window to a file.  FileName can be a partial path
        /// </summary>
        public static bool ScreenCapture(IntPtr hReal, string FileName, Rectangle rect, BitSizes bitSize)
        {
            byte[] MyData1 = CreateScreenCapture(hReal, rect, bitSize);

            if (MyData1.Length > 0)
            {
                FileStream MyStream = new FileStream(FileName, System.IO.FileMode.Create);
                MyStream.Write(MyData1, 0, MyData1.Length);
                MyStream.Flush();
                MyStream.Close();
                return true;
            }

            return false;
        }

        /// <summary>
        /// Returns the whole file image: bytes 0 to 13 are the file header, 14 to 53 the info
        /// header and the pixels start at 54, so the array length is always BufferSize + 54.
        /// </summary>
        static byte[] CreateScreenCapture(IntPtr hReal, Rectangle rect)
        {
            RECT z = new RECT();
            z.bottom = 0;
            z.left = 0;
            z.right = 0;
            z.top = 0;
            IntPtr rc = LocalAlloc(GPTR, Marshal.SizeOf(z));
            GetWindowRect(hReal, rc);

            z = (RECT)Marshal.PtrToStructure(rc, typeof(RECT));
            int ScreenWidth = z.right - z.left - 1;
            int ScreenHeight = z.bottom - z.top;
            // The capture size is that of the requested rectangle, and rect.X and rect.Y become
            // the source origin in BitBlt below.
            ScreenWidth=rect.Width;
            ScreenHeight=rect.Height;
            // GetDC gives a DC for the window's client area, so rect is in client coordinates; the
            // DC is released with ReleaseDC at the end.
            IntPtr hDC = GetDC(hReal);

            IntPtr hMemoryDC = CreateCompatibleDC(hDC);
            BITMAPINFOHEADER bmpheader = new BITMAPINFOHEADER();
            bmpheader.biSize = (uint)Marshal.SizeOf(bmpheader);
            bmpheader.biBitCount = 24;
            bmpheader.biClrUsed = 0;
            bmpheader.biClrImportant = 0;
            bmpheader.biCompression = 0;
            // A positive height makes a bottom-up DIB, the row order a bitmap file stores, so the
            // pixel rows can be copied into the file as they are.
            bmpheader.biHeight = ScreenHeight;
            bmpheader.biWidth = ScreenWidth;
            bmpheader.biPlanes = 1;
            // The pixel byte count is height times the row size, each row padded to a multiple of
            // four bytes; for example 100 x 50 at 24 bits gives 15000 bytes, and 101 x 50 gives 15200.
            int BufferSize = bmpheader.biHeight * ((bmpheader.biWidth * bmpheader.biBitCount + 31) / 32 * 4);
            bmpheader.biSizeImage = (uint)BufferSize;
            bmpheader.biXPelsPerMeter = 2834;
            bmpheader.biYPelsPerMeter = 2834;

            IntPtr pbitmap = new IntPtr();
            IntPtr pInfoHeader = LocalAlloc(GPTR, (int)bmpheader.biSize);
            Marshal.StructureToPtr(bmpheader, pInfoHeader, false);

            // CreateDIBSection allocates the pixel memory and stores its address in pbitmap; that
            // memory belongs to the section, so the pixels are copied out before the section is
            // deleted.
            IntPtr section = CreateDIBSection(hDC, pInfoHeader, 0, ref pbitmap, IntPtr.Zero, 0);
            // The info header written to the file is read back from the same block that was passed
            // to CreateDIBSection.
            BITMAPINFOHEADER MyNewBMP = (BITMAPINFOHEADER)Marshal.PtrToStructure(pInfoHeader, typeof(BITMAPINFOHEADER));

            // The section has to be selected into the memory DC for BitBlt to draw into it; the
            // previous object is kept so it can be put back before cleanup.
            IntPtr hOldObject = SelectObject(hMemoryDC, section);
            BitBlt(hMemoryDC, 0, 0, ScreenWidth, ScreenHeight, hDC, rect.X, rect.Y, SRCCOPY);

            byte[] pixels = new byte[BufferSize];
            // Copies the whole padded buffer, including the padding bytes at the end of each row.
            Marshal.Copy(pbitmap, pixels, 0, BufferSize);

            BITMAPFILEHEADER fileHeader = new BITMAPFILEHEADER();
            // 54 is the 14-byte file header plus the 40-byte info header; a 100 x 50 capture at 24
            // bits gives 15000 + 54 = 15054 bytes.
            fileHeader.bfSize = (uint)(BufferSize + 54);
            fileHeader.bfType = 19778;
            fileHeader.bfOffBits = 54;
            fileHeader.bfReserved1 = 0;
            fileHeader.bfReserved2 = 0;
            int fileHeaderSize = 14;

            byte[] filehdr = new byte[fileHeaderSize];

            // Each field goes to its packed offset; bytes 6 to 9, the reserved fields, stay zero
            // from the new array.
            BitConverter.GetBytes(fileHeader.bfType).CopyTo(filehdr, 0);
            BitConverter.GetBytes(fileHeader.bfSize).CopyTo(filehdr, 2);
            BitConverter.GetBytes(fileHeader.bfOffBits).CopyTo(filehdr, 10);

            byte[] btmp = new byte[BufferSize + 54];
            filehdr.CopyTo(btmp, 0);

            // The info header is marshaled to unmanaged memory and copied back as bytes, which
            // gives its 40 bytes in sequential layout for offset 14.
            filehdr = new byte[Marshal.SizeOf(bmpheader)];
            IntPtr ha;
            ha = LocalAlloc(GPTR, Marshal.SizeOf(bmpheader));
            Marshal.StructureToPtr(MyNewBMP, ha, false);
            Marshal.Copy(ha, filehdr, 0, Marshal.SizeOf(bmpheader));
            LocalFree(ha);
            filehdr.CopyTo(btmp, fileHeaderSize);
            pixels.CopyTo(btmp, 54);

            // Selecting the old object back returns the DIB section, which can be deleted only
            // once it is no longer selected; the memory DC is deleted after it, and the window DC
            // is released last.
            DeleteObject(SelectObject(hMemoryDC, hOldObject));
            DeleteDC(hMemoryDC);
            ReleaseDC(hReal, hDC);
            return btmp;
        }
        /// <summary>
        /// Takes the same steps as the 24-bit overload, with the bit count taken from bitSize; for
        /// a 101 x 50 capture the padded pixel data is 10200 bytes at 16 bits, 15200 at 24 and
        /// 20200 at 32.
        /// </summary>
        static byte[] CreateScreenCapture(IntPtr hReal, Rectangle rect, BitSizes bitSize)
        {
            RECT z = new RECT();
            z.bottom = 0;
            z.left = 0;
            z.right = 0;
            z.top = 0;
            IntPtr rc = LocalAlloc(GPTR, Marshal.SizeOf(z));
            GetWindowRect(hReal, rc);

            z = (RECT)Marshal.PtrToStructure(rc, typeof(RECT));
            int ScreenWidth = z.right - z.left - 1;
            int ScreenHeight = z.bottom - z.top;
            ScreenWidth=rect.Width;
            ScreenHeight=rect.Height;
            IntPtr hDC = GetDC(hReal);

            IntPtr hMemoryDC = CreateCompatibleDC(hDC);
            BITMAPINFOHEADER bmpheader = new BITMAPINFOHEADER();
            bmpheader.biSize = (uint)Marshal.SizeOf(bmpheader);
            bmpheader.biBitCount = (ushort)bitSize;
            bmpheader.biClrUsed = 0;
            bmpheader.biClrImportant = 0;
            bmpheader.biCompression = 0;
            bmpheader.biHeight = ScreenHeight;
            bmpheader.biWidth = ScreenWidth;
            bmpheader.biPlanes = 1;
            int BufferSize = bmpheader.biHeight * ((bmpheader.biWidth * bmpheader.biBitCount + 31) / 32 * 4);
            bmpheader.biSizeImage = (uint)BufferSize;
            bmpheader.biXPelsPerMeter = 2834;
            bmpheader.biYPelsPerMeter = 2834;

            IntPtr pbitmap = new IntPtr();
            IntPtr pInfoHeader = LocalAlloc(GPTR, (int)bmpheader.biSize);
            Marshal.StructureToPtr(bmpheader, pInfoHeader, false);

            IntPtr section = CreateDIBSection(hDC, pInfoHeader, 0, ref pbitmap, IntPtr.Zero, 0);
            BITMAPINFOHEADER MyNewBMP = (BITMAPINFOHEADER)Marshal.PtrToStructure(pInfoHeader, typeof(BITMAPINFOHEADER));

            IntPtr hOldObject = SelectObject(hMemoryDC, section);
            BitBlt(hMemoryDC, 0, 0, ScreenWidth, ScreenHeight, hDC, rect.X, rect.Y, SRCCOPY);

            byte[] pixels = new byte[BufferSize];
            Marshal.Copy(pbitmap, pixels, 0, BufferSize);

            BITMAPFILEHEADER fileHeader = new BITMAPFILEHEADER();
            fileHeader.bfSize = (uint)(BufferSize + 54);
            fileHeader.bfType = 19778;
            fileHeader.bfOffBits = 54;
            fileHeader.bfReserved1 = 0;
            fileHeader.bfReserved2 = 0;
            int fileHeaderSize = 14;

            byte[] filehdr = new byte[fileHeaderSize];

            BitConverter.GetBytes(fileHeader.bfType).CopyTo(filehdr, 0);
            BitConverter.GetBytes(fileHeader.bfSize).CopyTo(filehdr, 2);
            BitConverter.GetBytes(fileHeader.bfOffBits).CopyTo(filehdr, 10);

            byte[] btmp = new byte[BufferSize + 54];
            filehdr.CopyTo(btmp, 0);

            filehdr = new byte[Marshal.SizeOf(bmpheader)];
            IntPtr ha;
            ha = LocalAlloc(GPTR, Marshal.SizeOf(bmpheader));
            Marshal.StructureToPtr(MyNewBMP, ha, false);
            Marshal.Copy(ha, filehdr, 0, Marshal.SizeOf(bmpheader));
            LocalFree(ha);
            filehdr.CopyTo(btmp, fileHeaderSize);
            pixels.CopyTo(btmp, 54);

            DeleteObject(SelectObject(hMemoryDC, hOldObject));
            DeleteDC(hMemoryDC);
            ReleaseDC(hReal, hDC);
            return btmp;
        }
        #endregion
    }

    /// <summary>
    /// Pixel depth of a capture; the value is the bits per pixel written into the bitmap header.
    /// </summary>
    public enum BitSizes
    {
        Bit16 = 16,
        Bit24 = 24,
        Bit32 = 32
    }
}
