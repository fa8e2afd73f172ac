/*
 * Supplies design-time standard mask strings for a property, picking the list from the edit type
 * of the object that owns the property. GetStandardValues and MaskUITypeEditor both call
 * GetStandardMasks. GetStandardMasks finds the IEditType through GetEditType, picks a fixed table
 * of description and mask strings for that System type, and turns the table into MaskDescPair
 * objects. GetStandardValues hands out only the mask strings, while the editor receives the pairs
 * themselves. An edit type with no table yields null from both paths.
 */
using System;
using System.ComponentModel;
using System.Collections;

namespace Infragistics.Win
{
	/// <summary>
	/// Type converter that provides the standard masks for the edit type.
	/// </summary>
	public class MaskTypeConverter : StringConverter
	{
		public MaskTypeConverter()
		{
		}

		/// <summary>
		/// Returning true tells the designer that GetStandardValues has a list to offer for this
		/// string property.
		/// </summary>
		public override bool GetStandardValuesSupported(ITypeDescriptorContext context)
		{
			return true;	
		}

		/// <summary>
		/// Holds one mask with its human-readable description. Equality looks only at the mask, so
		/// a pair equals the bare mask string it carries. Two pairs with the same mask but
		/// different descriptions are also equal.
		/// </summary>
		internal class MaskDescPair
		{
			internal string mask = null;
			internal string desc = null;
			internal MaskDescPair(string mask, string desc)
			{
				this.mask = mask;
				this.desc = desc;
			}

			public override bool Equals(object val)
			{
				if (val is string && (string)val == mask) return true;
				if (val is MaskDescPair && ((MaskDescPair)val).mask == mask) return true;
				return false;
			}

			/// <summary>
			/// The hash comes from the mask alone, which keeps it consistent with Equals ignoring
			/// the description.
			/// </summary>
			public override int GetHashCode()
			{
				return mask.GetHashCode();
			}

			public override string ToString()
			{
				// For example, mask "###-##-####" with description "Social Security" gives
				// "###-##-#### : Social Security"; a null or empty description gives just the
				// mask.
				return mask + (desc != null && desc.Length > 0 ? " : " + desc : "");
			}
		}

        internal MaskDescPair[] GetStandardMasks(ITypeDescriptorContext context)
        {
            IEditType et = this.GetEditType(context);
            if (et != null)
            {
                Type type = et.EditType;
                
                // Stays null when the edit type is null or matches none of the branches below,
                // which makes the method return null.
                string[] masks = null;

                if (type != null)
                {

                    if (typeof(string) == type)
                    {
                        // Each table alternates entries: an even index holds a description and the
                        // odd index after it holds the mask that description names.
                        masks = new string[]
							{
								"Telephone Number 1", "(###) ###-####", 
								"Telephone Number 2", "(###) ###-#### Ext. 99999", 
								"Social Security", "###-##-####",
								"Name", ">A<AAAAAAAAAA"
							
                            };
                    }
                    else if (typeof(DateTime) == type)
                    {
                        masks = new string[]
							{
								"Date 1", "{date}", 
								"Time 1", "{time}", 
								"Time 2", "{longtime}",
								"Date and time 1", "{date} {time}", 
								"Date and time 2", "{date} {longtime}",
								"Date 2", "{LOC}mm/dd/yy",
								"Date 3", "{LOC}mm/dd/yyyy",
								"Date 4", "{LOC}yyyy/mm/dd",
								"Time 3", "{LOC}hh:mm tt",
								"24 hour time", "{LOC}hh:mm",
								"Time with second", "{LOC}hh:mm:ss tt",
								"Date and time 3", "{LOC}mm/dd/yyyy hh:mm:ss tt",
                            };
                    }
                    else if (typeof(decimal) == type)
                    {
                        masks = new string[]
							{
								"Currency 1", "{currency:9.2}", 
								"Currency 2 - allow negative", "{currency:-9.2}", 
								"Currency 3 - Continous editing and allow negative", "{currency:-9.2:c}",
								"Currency 4 - Continous editing, allow negative and always show sign", "{currency:+9.2:c}",
								"Currency 5", "{LOC}$ n,nnn,nnn.nn",
								"Currency 6 - allow negative", "{LOC}$ -n,nnn,nnn.nn"
                            };
                    }
                    else if (typeof(double) == type || typeof(float) == type)
                    {
                        // Double and float share one table.
                        masks = new string[]
							{
								"Double/Float 1", "{double:9.4}", 
								"Double/Float 2 - allow negative", "{double:-9.4}", 
								"Double/Float 3 - continous editing and allow negative", "{double:-9.4:c}",
								"Double/Float 4 - continous editing, allow negative and always show sign", "{double:+9.4:c}",
								"Double/Float 5", "{LOC}nnnnnnn.nn", 
								"Double/Float 6 - allow negative", "{LOC}-nnnnnnnnnn.nn",
								"Double/Float 7 - allow negative and always show sign", "{LOC}+nnnnnnnnnn.nn",
								"Double/Float 8 - with group characters", "{LOC}nn,nnn,nnn.nn",
								"Double/Float 9", "nnnnnnn",
                            };
                    }
                    else if (typeof(int) == type || typeof(short) == type || typeof(long) == type)
                    {
                        masks = new string[]
							{
								"Integer 1", "nnnnnnnnn", 
								"Integer 2 - with group characters", "{LOC}nn,nnn,nnn",
								"Integer 3 - allow negative", "-nnnnnnnnn",
								"Integer 4 - allow negative", "+nnnnnnnnn",
                            };
                    }
                    else if (typeof(uint) == type || typeof(ushort) == type || typeof(ulong) == type)
                    {
                        // The unsigned types get no negative-sign masks, unlike the signed integer
                        // table above.
                        masks = new string[]
							{
								"Integer 1", "nnnnnnnnn", 
								"Integer 2", "nn,nnn,nnn", 
								"Integer 3 - with group characters", "{LOC}nn,nnn,nnn",
                            };
                    }
                    else if (typeof(sbyte) == type)
                    {
                        masks = new string[]
							{
								"Byte", "nnn", 
								"Signed byte 1", "-nnn", 
								"Signed byte 2", "+nnn",
                            };
                    }
                    else if (typeof(byte) == type)
                    {
                        masks = new string[]
							{
								"Byte", "nnn", 
                            };
                    }

                }
                if (masks != null && masks.Length > 0)
                {
                    ArrayList list = new ArrayList();

                    // Starting at 1 and stepping by 2 visits only the masks, with each description
                    // one slot earlier. For the four-pair string table, i takes 1, 3, 5, 7, so the
                    // first pair is mask "(###) ###-####" with description "Telephone Number 1". A
                    // trailing unpaired entry would be skipped.
                    for (int i = 1; i < masks.Length; i += 2)
                    {
                        list.Add(new MaskDescPair(masks[i], masks[i - 1]));
                    }

                    return (MaskDescPair[])list.ToArray(typeof(MaskDescPair));
                }
            }
			// Reached when there is no IEditType or no table was chosen.
			return null;
        }

		/// <summary>
		/// Only the mask strings become standard values; descriptions are dropped here.
		/// </summary>
		public override StandardValuesCollection GetStandardValues(ITypeDescriptorContext context)
		{
			MaskDescPair[] masks = this.GetStandardMasks(context);

			if (masks != null)
			{
				ArrayList list = new ArrayList();

				foreach (MaskDescPair p in masks)
					list.Add(p.mask);
				if (list.Count <= 0)
					return null;
				return new StandardValuesCollection(list);
			}

			return null;
		}

		/// <summary>
		/// Uses the instance directly if it is an IEditType. Otherwise, if the instance is an
		/// ICustomTypeDescriptor, it asks for the real owner of the property being edited. Returns
		/// null when neither path yields an IEditType.
		/// </summary>
		private IEditType GetEditType(ITypeDescriptorContext context)
		{
			object obj = context.Instance;
			if (!(obj is IEditType))
			{
				ICustomTypeDescriptor cust = obj as ICustomTypeDescriptor;
				if (cust != null)
					obj = cust.GetPropertyOwner(context.PropertyDescriptor);
			}
			return obj as IEditType;
		}
	}
}
