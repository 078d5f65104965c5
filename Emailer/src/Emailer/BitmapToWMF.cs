/*
 * Converts a Bitmap into Windows Metafile (WMF) bytes by way of an enhanced metafile (EMF). It
 * records the bitmap into a new EMF and asks GDI+ to convert the EMF to WMF bits. Those bits are
 * loaded as a GDI metafile handle, written to a temporary file and read back, and the native
 * handles are freed along the way. Both public methods run the same pipeline and differ only in
 * whether the bytes come back as a MemoryStream or an array.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.IO;

namespace Emailer
{
    public class BitmapToWMF
    {
        /// <summary>
        /// Values combine bitwise; every call here passes Default, so no placeable header or
        /// embedded EMF is written.
        /// </summary>
        [Flags]
        enum EmfToWmfBitsFlags
        {
            EmfToWmfBitsFlagsDefault = 0x00000000,
            EmfToWmfBitsFlagsEmbedEmf = 0x00000001,
            EmfToWmfBitsFlagsIncludePlaceable = 0x00000002,
            EmfToWmfBitsFlagsNoXORClip = 0x00000004
        };


        static int MM_ISOTROPIC = 7;
        static int MM_ANISOTROPIC = 8;

        [DllImport("gdiplus.dll")]
        private static extern uint GdipEmfToWmfBits(IntPtr _hEmf, uint _bufferSize,
            byte[] _buffer, int _mappingMode, EmfToWmfBitsFlags _flags);
        [DllImport("gdi32.dll")]
        private static extern IntPtr SetMetaFileBitsEx(uint _bufferSize, byte[] _buffer);
        [DllImport("gdi32.dll")]
        private static extern IntPtr CopyMetaFile(IntPtr hWmf, string filename);
        [DllImport("gdi32.dll")]
        private static extern bool DeleteMetaFile(IntPtr hWmf);
        [DllImport("gdi32.dll")]
        static extern bool DeleteEnhMetaFile(IntPtr hEmf);


        public static MemoryStream MakeMetafileStream(Bitmap image)
        {
            // A Graphics on the bitmap supplies a reference device context for the empty EMF-only
            // Metafile. Graphics.FromImage throws for bitmaps with an indexed pixel format.
            Metafile metaFile = null;
            //Graphics used to convert image to an EMF
            using (Graphics g = Graphics.FromImage(image))
            {
                IntPtr hdc = g.GetHdc();
                metaFile = new Metafile(hdc, EmfType.EmfOnly);
                g.ReleaseHdc(hdc);
            }

            // Disposing this Graphics ends the recording, which has to happen before
            // GetHenhmetafile takes the EMF handle.
            using (Graphics g = Graphics.FromImage(metaFile))
            {
                g.DrawImage(image, 0, 0);
            }

            // From here the caller owns the EMF handle, so it is freed with DeleteEnhMetaFile
            // further down.
            IntPtr emfHenhMetafile = metaFile.GetHenhmetafile();

            //Get size for WMF buffer
            uint bufferSize = GdipEmfToWmfBits(emfHenhMetafile, 0, null, MM_ANISOTROPIC,
                EmfToWmfBitsFlags.EmfToWmfBitsFlagsDefault);

            // The first GdipEmfToWmfBits call, with a null buffer and size 0, returns the byte
            // count this buffer needs; the second call fills it using the anisotropic mapping
            // mode.
            byte[] buffer = new byte[bufferSize];
            //Convert EMF to WMF
            GdipEmfToWmfBits(emfHenhMetafile, bufferSize, buffer, MM_ANISOTROPIC,
                EmfToWmfBitsFlags.EmfToWmfBitsFlagsDefault);

            IntPtr hmf = SetMetaFileBitsEx(bufferSize, buffer);
            // The temporary file is read back and then deleted.
            string tempFilenameWmf = Path.GetTempFileName();
            // CopyMetaFile writes the WMF to the temporary path and returns a handle to that copy,
            // which is closed at once; only the file is needed.
            DeleteMetaFile(CopyMetaFile(hmf, tempFilenameWmf));
            DeleteMetaFile(hmf);
            DeleteEnhMetaFile(emfHenhMetafile);

            Byte[] bytes = File.ReadAllBytes(tempFilenameWmf);
            File.Delete(tempFilenameWmf);

            // The stream wraps the file's bytes and starts at position 0.
            return new MemoryStream(bytes);
        }
        public static byte[] GetWMF(Bitmap image)
        {
            Metafile metaFile = null;
            //Graphics used to convert image to an EMF
            using (Graphics g = Graphics.FromImage(image))
            {
                IntPtr hdc = g.GetHdc();
                metaFile = new Metafile(hdc, EmfType.EmfOnly);
                g.ReleaseHdc(hdc);
            }

            using (Graphics g = Graphics.FromImage(metaFile))
            {
                g.DrawImage(image, 0, 0);
            }

            IntPtr emfHenhMetafile = metaFile.GetHenhmetafile();

            //Get size for WMF buffer
            uint bufferSize = GdipEmfToWmfBits(emfHenhMetafile, 0, null, MM_ANISOTROPIC,
                EmfToWmfBitsFlags.EmfToWmfBitsFlagsDefault);

            byte[] buffer = new byte[bufferSize];
            //Convert EMF to WMF
            GdipEmfToWmfBits(emfHenhMetafile, bufferSize, buffer, MM_ANISOTROPIC,
                EmfToWmfBitsFlags.EmfToWmfBitsFlagsDefault);

            IntPtr hmf = SetMetaFileBitsEx(bufferSize, buffer);
            string tempFilenameWmf = Path.GetTempFileName();
            DeleteMetaFile(CopyMetaFile(hmf, tempFilenameWmf));
            DeleteMetaFile(hmf);
            DeleteEnhMetaFile(emfHenhMetafile);
            byte[] bytesWmf = File.ReadAllBytes(tempFilenameWmf);
            File.Delete(tempFilenameWmf);

            return bytesWmf;
        }
    }
}
