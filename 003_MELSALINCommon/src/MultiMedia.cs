using System.Runtime.InteropServices;
using System.Drawing;
using System;

namespace MELSALIN.Common
{
    /// <summary>
    /// 对多媒体进行操作的静态方法
    /// </summary>
    public static class MultiMedia
    {

        /// <summary>
        /// 用一枚固定大小的画布生成缩略图,多余的部分填白色
        /// </summary>
        /// <param name="width">最大宽度</param>
        /// <param name="height">最大高度</param>
        /// <param name="sourceImage">原图</param>
        /// <returns> 缩略图</returns>
        public static Image GetThumbImage(int width, int height, Image sourceImage)
        {
            try
            {
                // The canvas is always width x height, and the image is centred on it with white
                // bars.
                Image image = new Bitmap(width, height);//生成一枚固定画布，不在里面装东西
                float ratio = ((float)sourceImage.Width) / ((float)sourceImage.Height);
                float fixratio = ((float)width) / ((float)height);
                Graphics g = Graphics.FromImage(image);//新建一个画板
                g.Clear(Color.White);//清除画布,背景设置为白色
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High;
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
                Rectangle rect;//矩形空间
                // For example, a 200x100 source on a 100x100 canvas has ratio 2 > 1. The ratio
                // becomes 0.5, so the drawn height is 50 at y = 25.
                if (ratio > fixratio)
                {
                    ratio = 1f / ratio;
                    rect = new Rectangle(0, Convert.ToInt16((height - image.Width * ratio) / 2), image.Width, Convert.ToInt16(image.Width * ratio));
                }
                else
                {
                    // For example, a 100x200 source on 100x100 has ratio 0.5. The drawn width is
                    // 50 at x = 25.
                    rect = new Rectangle(Convert.ToInt16((width - image.Height * ratio) / 2), 0, Convert.ToInt16(image.Height * ratio), image.Height);
                }
                g.DrawImage(sourceImage, rect, new Rectangle(0, 0, sourceImage.Width, sourceImage.Height), GraphicsUnit.Pixel);//将原始图画到新建的小图上去
                g.Dispose();                            //释放画板资源
                return image;
            }
            catch
            {
                // Any failure, including a zero-height source or a size outside the Int16 range in
                // Convert.ToInt16, returns null.
                return null;
            }
        }
        /*API实现播放声音*/

        /*定义播放声音标志枚举*/
        [Flags]
        private enum PlaySoundFlags : int
        {
            /// <summary>
            /// 同步播放
            /// </summary>
            SND_SYNC = 0x0000,

            /// <summary>
            /// 异步播放
            /// </summary>
            SND_ASYNC = 0x0001,

            /// <summary>
            /// 如果播放器或有错误发生 (device error),
            /// PlaySound 会播放预设的系统声效; 
            /// 但您亦可以运用 SND_NODEFAULT flag 来取代默认系统声效.
            /// 如果找不到系统声效, PlaySound 亦默 认静音处理.
            /// </summary>
            SND_NODEFAULT = 0x0002,

            /// <summary>
            /// pszSound 为一记忆体档
            /// </summary>
            SND_MEMORY = 0x0004,

            SND_LOOP = 0x0008,
            SND_NOSTOP = 0x0010,

            /// <summary>
            /// 如果驱动程序忙，则立即返回而不播放声音
            /// </summary>
            SND_NOWAIT = 0x00002000,

            /// <summary>
            /// Alias是Regstry中储存的名 稱代表此音效(如: SystemStart)
            /// </summary>
            SND_ALIAS = 0x00010000,

            /// <summary>
            /// Alias ID
            /// </summary>
            SND_ALIAS_ID = unchecked((int)0x00110000),

            /// <summary>
            /// 档名 If the sound cannot be found, the function plays the default sound unless SND_NODEFAULT is specified.
            /// </summary>
            SND_FILENAME = 0x00020000,

            /// <summary>
            /// not supported
            /// </summary>
            SND_RESOURCE = 0x00040004,
        }

        /*播放声音API*/
        [DllImport("winmm", EntryPoint = "PlaySound")]
        private static extern bool PlaySound(
            string szSound,    /*声音档名*/
            IntPtr hMod,	/*模块识别码*/
            PlaySoundFlags flags	/*旗标、如SND_NODEFAULT*/
            );
        /// <summary>
        /// SND_ASYNC returns immediately, and starting another sound stops the one playing. The
        /// return value is ignored, so failures are silent.
        /// </summary>
        public static void PlaySound(string strFileName)
        {
            //以异步、按文件名的方式来播放
            PlaySound(strFileName, IntPtr.Zero, PlaySoundFlags.SND_ASYNC | PlaySoundFlags.SND_FILENAME);
        }

    }
}
