using System.Drawing;

namespace MerchantBLLWPF.Properties
{
    /// <summary>
    /// The library's images. The original bitmaps are not in the repository: each one is a blank
    /// white placeholder of the size its name gives (16 px icons, 250 px logos).
    /// </summary>
    public class Resources
    {
        private static Bitmap Blank(int width, int height)
        {
            var bmp = new Bitmap(width, height);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
            }
            return bmp;
        }

        /// <summary>
        /// The image encoded in the given format, for iTextSharp.LGPLv2.Core's
        /// Image.GetInstance(byte[]) (it has no overload taking a System.Drawing image).
        /// </summary>
        public static byte[] ToBytes(System.Drawing.Image image, System.Drawing.Imaging.ImageFormat format)
        {
            using (var ms = new System.IO.MemoryStream())
            {
                image.Save(ms, format);
                return ms.ToArray();
            }
        }

        public static Bitmap Excel_16 { get { return Blank(16, 16); } }
        public static Bitmap icons8_search_16 { get { return Blank(16, 16); } }
        public static Bitmap icons8_ok_16 { get { return Blank(16, 16); } }
        public static Bitmap icons8_plus_16 { get { return Blank(16, 16); } }
        public static Bitmap icons8_minus_16 { get { return Blank(16, 16); } }
        public static Bitmap Rappi_Transparente { get { return Blank(250, 100); } }
        public static Bitmap Fedex { get { return Blank(250, 100); } }
        public static Bitmap Liverpool_250 { get { return Blank(250, 100); } }
        public static Bitmap MarketPlace_LiverPool { get { return Blank(250, 100); } }
    }
}
