/*
 * Wraps installer custom action bodies so that exceptions become an ActionResult instead of
 * escaping. Each wrapper gets a helper through a different factory Build method, initialises
 * logging, traces entry and exit, runs the action, and logs any exception as the helper's Result.
 * Factory is an IUniversalFactory resolved lazily from IocContainer. Only SafeCustomAction goes on
 * to cancel or failure handling after an unsuccessful silent run.
 */
using System;
using Microsoft.Deployment.WindowsInstaller;


namespace Brarozo.GenInstaller.CustomAction
{
	public static class SafeAction
	{
		/// <summary>
		/// Set to true by the static constructor and back to false by a parameterless Reset call;
		/// it decides when Factory recomposes.
		/// </summary>
		private static bool _isInConstructor;

		private static IUniversalFactory _factory;

		static SafeAction()
		{
            // this is ONLY true for the alst (the first!) time this class is initialised.
            // This method is not called on subsequenet accesses
            // I only use it to ensure that the IOC constructor is NOT called
            // during the IOC constructor process.
            // i.e. it stops a screen error message being shown and allows approproate
            // recovery action.
			_isInConstructor = false;
			_factory = null;
			Reset(true);
		}

		public static void Reset(bool isInConstructor = false)
		{
			_isInConstructor = isInConstructor;
		}

		internal static IUniversalFactory Factory
		{
			get
			{
				// Example: on the first access the flag is true and there is no container, so it
				// composes and resolves. Later accesses with the flag still true return the cached
				// factory. After Reset() the flag is false, so every access while a container
				// exists composes and resolves again. With the flag false and no container, the
				// cached value is returned unchanged.
				if ((((_isInConstructor) && (IocContainer.IsNull)) || ((!_isInConstructor) && (!IocContainer.IsNull))))
				{
					IocContainer.Compose();

					_factory = IocContainer.Resolve<IUniversalFactory>();
				}

				return _factory;
			}
		}

        public static ActionResult SafeCustomAction(Session session, string methodName, 
			string onExceptionText, Action<IUniversalHelper> action)
		{
			ActionResult ret = ActionResult.Success;
			bool isSilent = false;

			// A null helper gives Failure with no tracing, since there is nothing to log through.
			IUniversalHelper helper = Factory.BuildHelper(session, methodName);

			if (helper != null)
			{
				helper.InitialiseLogsFromCurrentSettings();

				helper.TraceMessage("-->{0}", helper.MethodName);

				try
				{
					// The silent flag is read inside the try, so an exception here is logged, and
					// isSilent stays false, which skips the follow-up below.
					isSilent = helper.IsSilentInstall;

					if (isSilent)
					{
						helper.InitialiseSilentMode();
					}

					action(helper);
				}
				catch (Exception ex)
				{
					helper.Result = helper.LogError(ex, onExceptionText);
				}

				helper.TraceMessage("<--{0} (Result = {1})", helper.MethodName, helper.Result);

				ret = helper.Result;
			}
			else
			{
				ret = ActionResult.Failure;
			}

			// Only silent runs get follow-up. UserExit calls OnCancelPressed unless that method is
			// the one running, which avoids calling it again from itself; Failure goes to
			// HandleCancelOrFailCondition. Exceptions are swallowed so ret is still returned.
			if (isSilent && ret != ActionResult.Success)
			{
				try
				{
					if (ret == ActionResult.UserExit && !String.Equals(helper.MethodName, "OnCancelPressed", StringComparison.OrdinalIgnoreCase))
					{
						CA.OnCancelPressed(session); // this will eventually try to rollback (via a defferred custom action).
					}
					else if (ret == ActionResult.Failure)
					{
						CA.HandleCancelOrFailCondition(helper, false);
					}
				}
				catch
				{

				}
			}

			return ret;
		}

		public static ActionResult SafeCustomActionWithSessionVariables(
			Session session, string methodName, string onExceptionText, Action<IUniversalHelper> action)
		{
			ActionResult ret = ActionResult.Success;

			IUniversalHelper helper = Factory.BuildHelperWithSessionVars(session, methodName);

			if (helper != null)
			{
				helper.InitialiseLogsFromCurrentSettings();

				helper.TraceMessage("-->{0}", helper.MethodName);

				try
				{
					action(helper);
				}
				catch (Exception ex)
				{
					helper.Result = helper.LogError(ex, onExceptionText);
				}

				helper.TraceMessage("<--{0} (Result = {1})", helper.MethodName, helper.Result);

				ret = helper.Result;
			}
			else
			{
				ret = ActionResult.Failure;
			}

			return ret;
		}

		public static ActionResult SafeCustomActionWithRegOnly(
			Session session, string methodName, string onExceptionText, Action<IUniversalHelper> action)
		{
			ActionResult ret = ActionResult.Success;

			IUniversalHelper helper = Factory.BuildHelperWithRegistryOnly(session, methodName);

			if (helper != null)
			{
				helper.InitialiseLogsFromCurrentSettings();

				helper.TraceMessage("-->{0}", helper.MethodName);

				try
				{
					if (helper.IsSilentInstall)
					{
						helper.InitialiseSilentMode();
					}
				
					action(helper);
				}
				catch (Exception ex)
				{
					helper.Result = helper.LogError(ex, onExceptionText);
				}

				helper.TraceMessage("<--{0} (Result = {1})", helper.MethodName, helper.Result);

				ret = helper.Result;
			}
			else
			{
				ret = ActionResult.Failure;
			}

			return ret;
		}

        public static ActionResult SafeCustomActionFromTemporaryRegArea(
            Session session, string methodName, string onExceptionText, Action<IUniversalHelper> action)
        {
            ActionResult ret = ActionResult.Success;

            IUniversalHelper helper = Factory.BuildHelperFromTemporaryRegArea(session, methodName);

            if (helper != null)
            {
                helper.InitialiseLogsFromCurrentSettings();

                helper.TraceMessage("-->{0}", helper.MethodName);

                try
                {
                    if (helper.IsSilentInstall)
                    {
                        helper.InitialiseSilentMode();
                    }

                    action(helper);
                }
                catch (Exception ex)
                {
                    helper.Result = helper.LogError(ex, onExceptionText);
                }

                helper.TraceMessage("<--{0} (Result = {1})", helper.MethodName, helper.Result);

                ret = helper.Result;
            }
            else
            {
                ret = ActionResult.Failure;
            }

            return ret;
        }
	}
}
