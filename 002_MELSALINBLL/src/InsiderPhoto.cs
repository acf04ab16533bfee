/*
 * Stores member photos and shrinks large ones before saving. Add decodes the image bytes with
 * ConvertObject.GetImage. When either side exceeds 800 pixels, it redraws the picture through
 * GetThumbImage so the longer side becomes 800. It then converts the result back to bytes on the
 * model before passing the model to the data layer.
 */
using System.Data;
using MELSALIN.DALFactory;
using MELSALIN.IDAL;
using MELSALIN.Common;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 内部成员照片
    /// </summary>
    public class InsiderPhoto
    {
        private readonly IInsiderPhoto dal = DataAccess.CreateInsiderPhoto();
        public InsiderPhoto()
        { }
        #region  BasicMethod


        /// <summary>
        /// 增加一条数据
        /// </summary>
        public void Add(MELSALIN.Model.InsiderPhoto model)
        {
            // Empty byte arrays skip decoding and are stored as given.
            if (model.PhotoImage.Length > 0)
            {
                System.Drawing.Image Big_Image = ConvertObject.GetImage(model.PhotoImage);
                // Images at or below 800 on both sides keep their original bytes.
                if (Big_Image.Width > 800 || Big_Image.Height > 800)
                {
                    int Big_Width;
                    int Big_Height;
                    // Integer math with the multiplication done first keeps the aspect ratio:
                    // 1600x1200 gives 800x600 and 1000x2000 gives 400x800. A square image takes
                    // the else branch and becomes 800x800.
                    if (Big_Image.Width > Big_Image.Height)
                    {
                        Big_Width = 800;
                        Big_Height = 800 * Big_Image.Height / Big_Image.Width;
                    }
                    else
                    {
                        Big_Height = 800;
                        Big_Width = 800 * Big_Image.Width / Big_Image.Height;
                    }
                    System.Drawing.Image thumbnail = GetThumbImage(Big_Width, Big_Height, Big_Image);//大尺寸图片
                    model.PhotoImage = ConvertObject.GetByte(thumbnail);

                }
            }

            dal.Add(model);
        }
        /// <summary>
        /// 创建缩略图（按默认大小）
        /// </summary>
        private System.Drawing.Image GetThumbImage(int x, int y, System.Drawing.Image sourceImage)
        {
            try
            {
                System.Drawing.Image image;
                // Draws the whole source rectangle, scaled, into a new x-by-y bitmap on a white
                // background with high-quality interpolation and smoothing.
                image = new System.Drawing.Bitmap(x, y);
                float sourceImageRatio = (float)sourceImage.Width / sourceImage.Height;
                float X = (float)x / y;
                System.Drawing.Graphics g = System.Drawing.Graphics.FromImage(image);
                g.Clear(System.Drawing.Color.White);
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High;
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
                System.Drawing.Rectangle ModelImage = new System.Drawing.Rectangle(0, 0, x, y);
                System.Drawing.Rectangle imgcurrent = new System.Drawing.Rectangle(0, 0, sourceImage.Width, sourceImage.Height);
                g.DrawImage(sourceImage, ModelImage, imgcurrent, System.Drawing.GraphicsUnit.Pixel);
                g.Dispose();
                return image;
            }
            catch
            {
                // Any drawing error yields null instead of an exception.
                return null;
            }
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public void Delete(string InsiderID)
        {
            dal.Delete(InsiderID);
        }



        /// <summary>
        /// 获得数据列表
        /// </summary>
        public DataSet GetDataSet(string InsiderID)
        {
            // The member ID goes to the data layer as is; no filter clause is built here.
            return dal.GetDataSet(InsiderID);
        }


        #endregion
    }
}
