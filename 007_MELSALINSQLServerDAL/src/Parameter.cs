/*
 * Reads and writes the Parameter table, which holds a settings row keyed by ShopID: two path
 * strings of up to 200 characters and ten one-character Inf flags. Exists, Add and Update use
 * parameterised SQL through DbHelperSQL. GetModel reads a single row back and fills the model
 * field by field rather than through a shared converter. Update changes nothing for a shop that
 * has no row, so a new shop's settings must be created with Add first.
 */
using System.Data;
using System.Text;
using System.Data.SqlClient;
using MELSALIN.IDAL;
using MELSALIN.DBUtility;
using MELSALIN.Model;
namespace MELSALIN.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Parameter
	/// </summary>
	public class Parameter:IParameter
	{
		public Parameter()
		{}
		#region  BasicMethod

		/// <summary>
		/// 是否存在该记录
		/// </summary>
		public bool Exists(string ShopID)
		{
			// Here the key is ShopID, sent as varchar(50) rather than the char(17) IDs used by the
			// other classes in this namespace.
			StringBuilder strSql=new StringBuilder();
			strSql.Append("select count(1) from Parameter");
			strSql.Append(" where ShopID=@ShopID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ShopID;

			// Returns what DbHelperSQL.Exists makes of the count of rows for this shop.
			return DbHelperSQL.Exists(strSql.ToString(),parameters);
		}


		/// <summary>
		/// 增加一条数据
		/// </summary>
		public void Add(MELSALIN.Model.Parameter model)
		{
			StringBuilder strSql=new StringBuilder();
			strSql.Append("insert into Parameter(");
			// Thirteen columns and thirteen placeholders in the same order, with ShopID first.
			strSql.Append("ShopID,OutPhotoPath,FtpPhotoPath,Inf0,Inf1,Inf2,Inf3,Inf4,Inf5,Inf6,Inf7,Inf8,Inf9)");
			strSql.Append(" values (");
			strSql.Append("@ShopID,@OutPhotoPath,@FtpPhotoPath,@Inf0,@Inf1,@Inf2,@Inf3,@Inf4,@Inf5,@Inf6,@Inf7,@Inf8,@Inf9)");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OutPhotoPath", SqlDbType.VarChar,200),
					new SqlParameter("@FtpPhotoPath", SqlDbType.VarChar,200),
					new SqlParameter("@Inf0", SqlDbType.VarChar,1),
					new SqlParameter("@Inf1", SqlDbType.VarChar,1),
					new SqlParameter("@Inf2", SqlDbType.VarChar,1),
					new SqlParameter("@Inf3", SqlDbType.VarChar,1),
					new SqlParameter("@Inf4", SqlDbType.VarChar,1),
					new SqlParameter("@Inf5", SqlDbType.VarChar,1),
					new SqlParameter("@Inf6", SqlDbType.VarChar,1),
					new SqlParameter("@Inf7", SqlDbType.VarChar,1),
					new SqlParameter("@Inf8", SqlDbType.VarChar,1),
					new SqlParameter("@Inf9", SqlDbType.VarChar,1)};
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.OutPhotoPath;
			parameters[2].Value = model.FtpPhotoPath;
			parameters[3].Value = model.Inf0;
			parameters[4].Value = model.Inf1;
			parameters[5].Value = model.Inf2;
			parameters[6].Value = model.Inf3;
			parameters[7].Value = model.Inf4;
			parameters[8].Value = model.Inf5;
			parameters[9].Value = model.Inf6;
			parameters[10].Value = model.Inf7;
			parameters[11].Value = model.Inf8;
			parameters[12].Value = model.Inf9;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(MELSALIN.Model.Parameter model)
		{
			StringBuilder strSql=new StringBuilder();
			// ShopID is left out of the set list and used only in the where clause, so it selects
			// the shop's row and is never rewritten.
			strSql.Append("update Parameter set ");
			strSql.Append("OutPhotoPath=@OutPhotoPath,");
			strSql.Append("FtpPhotoPath=@FtpPhotoPath,");
			strSql.Append("Inf0=@Inf0,");
			strSql.Append("Inf1=@Inf1,");
			strSql.Append("Inf2=@Inf2,");
			strSql.Append("Inf3=@Inf3,");
			strSql.Append("Inf4=@Inf4,");
			strSql.Append("Inf5=@Inf5,");
			strSql.Append("Inf6=@Inf6,");
			strSql.Append("Inf7=@Inf7,");
			strSql.Append("Inf8=@Inf8,");
			strSql.Append("Inf9=@Inf9");
			strSql.Append(" where ShopID=@ShopID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50),
					new SqlParameter("@OutPhotoPath", SqlDbType.VarChar,200),
					new SqlParameter("@FtpPhotoPath", SqlDbType.VarChar,200),
					new SqlParameter("@Inf0", SqlDbType.VarChar,1),
					new SqlParameter("@Inf1", SqlDbType.VarChar,1),
					new SqlParameter("@Inf2", SqlDbType.VarChar,1),
					new SqlParameter("@Inf3", SqlDbType.VarChar,1),
					new SqlParameter("@Inf4", SqlDbType.VarChar,1),
					new SqlParameter("@Inf5", SqlDbType.VarChar,1),
					new SqlParameter("@Inf6", SqlDbType.VarChar,1),
					new SqlParameter("@Inf7", SqlDbType.VarChar,1),
					new SqlParameter("@Inf8", SqlDbType.VarChar,1),
					new SqlParameter("@Inf9", SqlDbType.VarChar,1)};
			parameters[0].Value = model.ShopID;
			parameters[1].Value = model.OutPhotoPath;
			parameters[2].Value = model.FtpPhotoPath;
			parameters[3].Value = model.Inf0;
			parameters[4].Value = model.Inf1;
			parameters[5].Value = model.Inf2;
			parameters[6].Value = model.Inf3;
			parameters[7].Value = model.Inf4;
			parameters[8].Value = model.Inf5;
			parameters[9].Value = model.Inf6;
			parameters[10].Value = model.Inf7;
			parameters[11].Value = model.Inf8;
			parameters[12].Value = model.Inf9;

			DbHelperSQL.ExecuteSql(strSql.ToString(),parameters);
		}
	

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public MELSALIN.Model.Parameter GetModel(string ShopID)
		{
			StringBuilder strSql=new StringBuilder();
			// top 1 limits the result to a single row even if a ShopID is stored more than once,
			// and the column list names exactly the fields read below.
			strSql.Append("select  top 1 ShopID,OutPhotoPath,FtpPhotoPath,Inf0,Inf1,Inf2,Inf3,Inf4,Inf5,Inf6,Inf7,Inf8,Inf9 from Parameter ");
			strSql.Append(" where ShopID=@ShopID ");
			SqlParameter[] parameters = {
					new SqlParameter("@ShopID", SqlDbType.VarChar,50)			};
			parameters[0].Value = ShopID;

			MELSALIN.Model.Parameter model=new MELSALIN.Model.Parameter();
			DataSet ds=DbHelperSQL.Query(strSql.ToString(),parameters);
			if(ds.Tables[0].Rows.Count>0)
			{
				// Values are read with ToString, so a database null becomes an empty string rather
				// than null.
				model.ShopID= ds.Tables[0].Rows[0]["ShopID"].ToString();
				model.OutPhotoPath= ds.Tables[0].Rows[0]["OutPhotoPath"].ToString();
				model.FtpPhotoPath= ds.Tables[0].Rows[0]["FtpPhotoPath"].ToString();
// Only Inf0 gets a default: a null or empty value in the row comes back as "2", while any stored
// character, such as "1", is returned unchanged.
model.Inf0 = ds.Tables[0].Rows[0]["Inf0"].ToString();
if(model.Inf0=="")
{
model.Inf0="2";
}
				// The other Inf flags keep whatever the row holds, including an empty string.
				model.Inf1= ds.Tables[0].Rows[0]["Inf1"].ToString();
				model.Inf2= ds.Tables[0].Rows[0]["Inf2"].ToString();
				model.Inf3= ds.Tables[0].Rows[0]["Inf3"].ToString();
				model.Inf4= ds.Tables[0].Rows[0]["Inf4"].ToString();
				model.Inf5= ds.Tables[0].Rows[0]["Inf5"].ToString();
				model.Inf6= ds.Tables[0].Rows[0]["Inf6"].ToString();
				model.Inf7= ds.Tables[0].Rows[0]["Inf7"].ToString();
				model.Inf8= ds.Tables[0].Rows[0]["Inf8"].ToString();
				model.Inf9= ds.Tables[0].Rows[0]["Inf9"].ToString();
				return model;
			}
			else
			{
				// A shop with no row gives null, so callers must handle a shop that has no
				// settings yet.
				return null;
			}
		}

		#endregion  BasicMethod
	}
}
