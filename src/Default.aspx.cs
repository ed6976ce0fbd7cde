/*
 * Defines a web page class whose load handler is attached in its constructor and does nothing.
 */
using BLL.Managers;
using DTO;
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace FirstWeb
{
    public class Home : System.Web.UI.Page
    {
        public Home()
        {
            this.Load += new EventHandler(Page_Load);
        }

        protected void Page_Load(object sender, EventArgs e)
        {
        }
    }
}
