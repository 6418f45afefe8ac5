/*
 * Holds a record keyed by uid and codice that repeats one pattern for thirty codes. Each code such
 * as dtp3m has an Int32 under that name, two DateTime properties prefixed d and dv (ddtp3m,
 * dvdtp3m), and a String suffixed nome (dtp3mnome). base_IsValid accepts the record only when uid
 * and codice are set and each of the thirty Int32 values is non-zero. The DateTime and String
 * properties are never checked there. All members are virtual auto-properties, so a derived class
 * may override any of them.
 */
using System;using System.Collections.Generic;using System.Linq;using System.Text;
using System.Data.SqlClient;

public abstract class dati_PedCalVaccBase
{
        /// <summary>
        /// A uid equal to Guid.Empty, the default for a new instance, makes base_IsValid return
        /// false.
        /// </summary>
        public virtual System.Guid uid { get; set; }

        /// <summary>
        /// base_IsValid rejects a null or empty codice.
        /// </summary>
        public virtual string codice { get; set; }

        /// <summary>
        /// Each Int32 code in this class is tested by base_IsValid against zero. Its default of 0
        /// therefore makes a fresh instance invalid, while any negative or positive value passes.
        /// </summary>
        public virtual System.Int32 dtp3m { get; set; }

        /// <summary>
        /// The d and dv DateTime properties default to DateTime.MinValue, and no check here
        /// requires them to be set.
        /// </summary>
        public virtual System.DateTime ddtp3m { get; set; }

        public virtual System.DateTime dvdtp3m { get; set; }

        public virtual System.Int32 dtp5m { get; set; }

        public virtual System.DateTime ddtp5m { get; set; }

        public virtual System.DateTime dvdtp5m { get; set; }

        public virtual System.Int32 dtp11m { get; set; }

        public virtual System.DateTime ddtp11m { get; set; }

        public virtual System.DateTime dvdtp11m { get; set; }

        public virtual System.Int32 dtp6a { get; set; }

        public virtual System.DateTime ddtp6a { get; set; }

        public virtual System.DateTime dvdtp6a { get; set; }

        public virtual System.Int32 dtp15a { get; set; }

        public virtual System.DateTime ddtp15a { get; set; }

        public virtual System.DateTime dvdtp15a { get; set; }

        /// <summary>
        /// This group and those below follow the same Int32, d-DateTime, dv-DateTime order as the
        /// dtp group.
        /// </summary>
        public virtual System.Int32 mpr13m { get; set; }

        public virtual System.DateTime dmpr13m { get; set; }

        public virtual System.DateTime dvmpr13m { get; set; }

        public virtual System.Int32 mpr4a { get; set; }

        public virtual System.DateTime dmpr4a { get; set; }

        public virtual System.DateTime dvmpr4a { get; set; }

        public virtual System.Int32 var13m { get; set; }

        public virtual System.DateTime dvar13m { get; set; }

        public virtual System.DateTime dvvar13m { get; set; }

        public virtual System.Int32 var4a { get; set; }

        public virtual System.DateTime dvar4a { get; set; }

        public virtual System.DateTime dvvar4a { get; set; }

        public virtual System.Int32 var15a { get; set; }

        public virtual System.DateTime dvar15a { get; set; }

        public virtual System.DateTime dvvar15a { get; set; }

        /// <summary>
        /// Like every code group, this one needs a non-zero Int32 in each of its three properties
        /// to let base_IsValid succeed.
        /// </summary>
        public virtual System.Int32 pcv3m { get; set; }

        public virtual System.DateTime dpcv3m { get; set; }

        public virtual System.DateTime dvpcv3m { get; set; }

        public virtual System.Int32 pcv5m { get; set; }

        public virtual System.DateTime dpcv5m { get; set; }

        public virtual System.DateTime dvpcv5m { get; set; }

        public virtual System.Int32 pcv11m { get; set; }

        public virtual System.DateTime dpcv11m { get; set; }

        public virtual System.DateTime dvpcv11m { get; set; }

        public virtual System.Int32 menc13m { get; set; }

        public virtual System.DateTime dmenc13m { get; set; }

        public virtual System.DateTime dvmenc13m { get; set; }

        public virtual System.Int32 menc15a { get; set; }

        public virtual System.DateTime dmenc15a { get; set; }

        public virtual System.DateTime dvmenc15a { get; set; }

        public virtual System.Int32 hpv12a { get; set; }

        public virtual System.DateTime dhpv12a { get; set; }

        public virtual System.DateTime dvhpv12a { get; set; }

        public virtual System.Int32 hpv15a { get; set; }

        public virtual System.DateTime dhpv15a { get; set; }

        public virtual System.DateTime dvhpv15a { get; set; }

        /// <summary>
        /// The inf group has five codes, the largest number of codes for one prefix in this class.
        /// </summary>
        public virtual System.Int32 inf7m { get; set; }

        public virtual System.DateTime dinf7m { get; set; }

        public virtual System.DateTime dvinf7m { get; set; }

        public virtual System.Int32 inf11m { get; set; }

        public virtual System.DateTime dinf11m { get; set; }

        public virtual System.DateTime dvinf11m { get; set; }

        public virtual System.Int32 inf13m { get; set; }

        public virtual System.DateTime dinf13m { get; set; }

        public virtual System.DateTime dvinf13m { get; set; }

        public virtual System.Int32 inf4a { get; set; }

        public virtual System.DateTime dinf4a { get; set; }

        public virtual System.DateTime dvinf4a { get; set; }

        public virtual System.Int32 inf6a { get; set; }

        public virtual System.DateTime dinf6a { get; set; }

        public virtual System.DateTime dvinf6a { get; set; }

        public virtual System.Int32 rota3m { get; set; }

        public virtual System.DateTime drota3m { get; set; }

        public virtual System.DateTime dvrota3m { get; set; }

        public virtual System.Int32 rota5m { get; set; }

        public virtual System.DateTime drota5m { get; set; }

        public virtual System.DateTime dvrota5m { get; set; }

        public virtual System.Int32 rota6m { get; set; }

        public virtual System.DateTime drota6m { get; set; }

        public virtual System.DateTime dvrota6m { get; set; }

        /// <summary>
        /// The nome strings for the first twenty-five codes are declared together here, apart from
        /// their codes, and any of them may stay null without affecting base_IsValid.
        /// </summary>
        public virtual System.String dtp3mnome { get; set; }

        public virtual System.String dtp5mnome { get; set; }

        public virtual System.String dtp11mnome { get; set; }

        public virtual System.String dtp6anome { get; set; }

        public virtual System.String dtp15anome { get; set; }

        public virtual System.String mpr13mnome { get; set; }

        public virtual System.String mpr4anome { get; set; }

        public virtual System.String var13mnome { get; set; }

        public virtual System.String var4anome { get; set; }

        public virtual System.String var15anome { get; set; }

        public virtual System.String pcv3mnome { get; set; }

        public virtual System.String pcv5mnome { get; set; }

        public virtual System.String pcv11mnome { get; set; }

        public virtual System.String menc13mnome { get; set; }

        public virtual System.String menc15anome { get; set; }

        public virtual System.String hpv12anome { get; set; }

        public virtual System.String hpv15anome { get; set; }

        public virtual System.String inf7mnome { get; set; }

        public virtual System.String inf11mnome { get; set; }

        public virtual System.String inf13mnome { get; set; }

        public virtual System.String inf4anome { get; set; }

        public virtual System.String inf6anome { get; set; }

        public virtual System.String rota3mnome { get; set; }

        public virtual System.String rota5mnome { get; set; }

        public virtual System.String rota6mnome { get; set; }

        /// <summary>
        /// rota7m and the menb codes below keep the same pattern but declare their nome string
        /// right after the two DateTime properties.
        /// </summary>
        public virtual System.Int32 rota7m { get; set; }

        public virtual System.DateTime drota7m { get; set; }

        public virtual System.DateTime dvrota7m { get; set; }

        public virtual System.String rota7mnome { get; set; }

        /// <summary>
        /// The four menb codes are all part of the base_IsValid condition, like the earlier groups.
        /// </summary>
        public virtual System.Int32 menb3m { get; set; }

        public virtual System.DateTime dmenb3m { get; set; }

        public virtual System.DateTime dvmenb3m { get; set; }

        public virtual System.String menb3mnome { get; set; }

        public virtual System.Int32 menb5m { get; set; }

        public virtual System.DateTime dmenb5m { get; set; }

        public virtual System.DateTime dvmenb5m { get; set; }

        public virtual System.String menb5mnome { get; set; }

        public virtual System.Int32 menb6m { get; set; }

        public virtual System.DateTime dmenb6m { get; set; }

        public virtual System.DateTime dvmenb6m { get; set; }

        public virtual System.String menb6mnome { get; set; }

        public virtual System.Int32 menb13m { get; set; }

        public virtual System.DateTime dmenb13m { get; set; }

        public virtual System.DateTime dvmenb13m { get; set; }

        public virtual System.String menb13mnome { get; set; }


        /// <summary>
        /// A single OR chain decides the result, so one zero anywhere fails it. Example: uid and
        /// codice set and every code 1 except menb13m = 0 returns false; setting menb13m to 2 makes
        /// it return true.
        /// </summary>
        protected bool base_IsValid()  {
            // Convert.ToString on a string returns it unchanged, so the codice test is plain
            // null-or-empty, and a codice of only spaces passes.
            if ( uid == Guid.Empty ||  String.IsNullOrEmpty(Convert.ToString(codice)) ||  dtp3m == 0 ||  dtp5m == 0 ||  dtp11m == 0 ||  dtp6a == 0 ||  dtp15a == 0 ||  mpr13m == 0 ||  mpr4a == 0 ||  var13m == 0 ||  var4a == 0 ||  var15a == 0 ||  pcv3m == 0 ||  pcv5m == 0 ||  pcv11m == 0 ||  menc13m == 0 ||  menc15a == 0 ||  hpv12a == 0 ||  hpv15a == 0 ||  inf7m == 0 ||  inf11m == 0 ||  inf13m == 0 ||  inf4a == 0 ||  inf6a == 0 ||  rota3m == 0 ||  rota5m == 0 ||  rota6m == 0 ||  rota7m == 0 ||  menb3m == 0 ||  menb5m == 0 ||  menb6m == 0 ||  menb13m == 0 ) {
                return false;
            }
            return true;
        }
}
