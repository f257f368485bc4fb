using System;
using System.Windows.Forms;
using System.Reflection;

namespace C1.Win.C1SplitContainer
{
	/// <summary>
	/// Property that, when it has not been set, takes its value from the nearest parent with a
	/// property of the same name.
	/// </summary>
	internal class AmbientProperty<T>
	{
		string propName;          // The name of the ambient property

		T storedValue;            // The ambient value set explicitly by the user

		T defaultValue;           // The default value of the property

		Control parent;           // The parent to listen to for ambient value changes

		bool internalSetValue;    // Whether we are using a locally-set value or not

		const BindingFlags bf = BindingFlags.Public | BindingFlags.Instance | BindingFlags.NonPublic;

		public AmbientProperty(Control owner, string propertyName, T defaultValue)
		{
			propName = propertyName;
			storedValue = this.defaultValue = defaultValue;
			parent = owner;
			// Only the owner's parent changes are watched; changes higher up arrive through
			// NotifyChildrenOfAmbientChange.
			parent.ParentChanged += new EventHandler(OnParentChanged);
		}

		public void SetValue(T value)
		{
			internalSetValue = true;  // We're now using a locally-set value
			storedValue = value;      // Store this value in case we switch back to it later
			NotifyChildrenOfAmbientChange(parent, propName);
		}

		public T GetValue()
		{
			if (!internalSetValue)
			{
				return GetAmbientValue(parent, propName, defaultValue);
			}
			else
			{
				return storedValue;
			}
		}

		public bool ShouldSerializeValue()
		{
			return internalSetValue;
		}

		public void ResetValue()
		{
			internalSetValue = false; // We're no longer using a locally-set value
			// The stored value is refreshed even though GetValue ignores it until SetValue is
			// called.
			storedValue = GetAmbientValue(parent, propName, defaultValue); // Retrieve the ambient value
		}

		private void OnParentChanged(object sender, EventArgs e)
		{
			// Change the ambient value when our parent changes
			AmbientChanged(parent, propName);
		}

		internal static void NotifyChildrenOfAmbientChange(Control ctl, string propertyName)
		{
			foreach (Control childCtl in ctl.Controls)
			{
				AmbientChanged(childCtl, propertyName);
			}
		}

		private static void AmbientChanged(Control ctl, string propertyName)
		{
			// Does this child control have a pub/prot property by the same name?
			Type ctlType = ctl.GetType();
			PropertyInfo pi = ctlType.GetProperty(propertyName);
			if (pi == null)
			{
				// No, so just notify its children and bail
				NotifyChildrenOfAmbientChange(ctl, propertyName);
				return;
			}
			else
			{
				// Yes. Is ShouldSerializePropertyName returning false?
				MethodInfo shouldSerializeMI = ctlType.GetMethod("ShouldSerialize" + propertyName, bf);
				// Only children whose own value is not set (ShouldSerialize returns false) are
				// told to resync; all children are still visited, recursively.
				if ((shouldSerializeMI != null) && (shouldSerializeMI.ReturnType == typeof(bool)))
				{
					if ((bool)shouldSerializeMI.Invoke(ctl, null) == false)
					{
						// Yes. Look for and invoke OnAmbientPropertyNameChanged
						// so the child will resync itself with the new ambient
						// property value
						MethodInfo ambientChangedMI = ctlType.GetMethod("OnAmbientChanged" + propertyName, bf);
						if (ambientChangedMI != null)
						{
							ambientChangedMI.Invoke(ctl, null);
						}
					}
				}
				// Notify the control's children 
				NotifyChildrenOfAmbientChange(ctl, propertyName);
			}
		}

		internal static T GetAmbientValue(Control ctl, string propertyName, T defaultValue)
		{
			// The search starts at the parent, so the owner's own property is never read.
			ctl = ctl.Parent;
			while (ctl != null)
			{
				// Does this parent control have a pub/prot property by the same name?
				PropertyInfo pi = ctl.GetType().GetProperty(propertyName);
				object value;
				T res;
				if (pi != null && ToValue(value = pi.GetValue(ctl, null), defaultValue, out res))
				{
					return res;
				}
				// If ambient property is not present, traverse
				// up the hierarchy, otherwise break and return
				// the default value for this property.
				ctl = ctl.Parent;
			}
			return defaultValue;
		}

		private static bool ToValue(object value, T defaultValue, out T res)
		{
			res = defaultValue;
			// Enum values of different types are matched by name; an enum with no matching name
			// stops the search at this parent.
			if (value != null && value.GetType().IsEnum && typeof(T).IsEnum)
			{
				string sval = value.ToString();
				string[] names = Enum.GetNames(typeof(T));

				foreach (string name in names)
				{
					if (sval == name)
					{
						res = (T)Enum.Parse(typeof(T), sval);
						return true;
					}
				}

				return false;
			}

			try
			{
				// A failed cast makes the search continue with the next parent.
				res = (T)value;
				return true;
			}
			catch {}

			return false;
		}
	}
}
