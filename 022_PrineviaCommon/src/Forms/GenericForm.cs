/*
 * Declares EditField, a descriptor that pairs a caption with a data field name and a data source
 * object, plus two internal classes without members.
 */
using Prinevia.Common.ViewModel;
using System;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Prinevia.Common.Forms
{
    public class EditField
    {
        public String Caption { get; set; }
        public String DataField { get; set; }
        public object DataSource { get; set; }
    }

    class EditForm
    {

    }

    class EditFormGroup
    {

    }
}
