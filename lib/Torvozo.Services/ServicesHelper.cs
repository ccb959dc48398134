using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace Torvozo.Services
{
    /// <summary>
    /// Calls one member (the manager's own, given by its MethodBase) on every registered provider and
    /// combines their answers; a null answer means the provider has nothing to say.
    /// </summary>
    public static class ServicesHelper
    {
        public static void TraceMethodNotImplemented(MethodBase method)
        {
            Torvozo.Helpers.TraceHelper.TraceWarning(method.DeclaringType.FullName + "." + method.Name + " is not implemented.");
        }

        /// <summary>
        /// Every provider is called, in the list order; the first non-null answer is returned.
        /// </summary>
        public static object CallMethod(IEnumerable services, MethodBase method, object[] arguments)
        {
            object result = null;
            foreach (object answer in CallAll(services, method, arguments))
            {
                if (result == null)
                {
                    result = answer;
                }
            }
            return result;
        }

        /// <summary>
        /// The arrays of all providers in one array, each element once; null when nobody answered.
        /// </summary>
        public static object CallMethodWithUnion(IEnumerable services, MethodBase method, object[] arguments)
        {
            List<object> union = null;
            foreach (object answer in CallAll(services, method, arguments))
            {
                if (union == null)
                {
                    union = new List<object>();
                }
                foreach (object item in (IEnumerable)answer)
                {
                    if (!union.Exists(x => Same(x, item)))
                    {
                        union.Add(item);
                    }
                }
            }
            return ToArray(union, method);
        }

        /// <summary>
        /// Arrays: the elements that every answering provider gives. A ValidationView: valid only
        /// when every answering provider agrees, else the first refusal.
        /// </summary>
        public static object CallMethodWithIntersection(IEnumerable services, MethodBase method, object[] arguments)
        {
            object result = null;
            List<object> intersection = null;
            foreach (object answer in CallAll(services, method, arguments))
            {
                if (answer is ValidationView validation)
                {
                    if (result == null || (((ValidationView)result).IsValid && !validation.IsValid))
                    {
                        result = validation;
                    }
                }
                else if (intersection == null)
                {
                    intersection = new List<object>(System.Linq.Enumerable.Cast<object>((IEnumerable)answer));
                }
                else
                {
                    List<object> items = new List<object>(System.Linq.Enumerable.Cast<object>((IEnumerable)answer));
                    intersection.RemoveAll(x => !items.Exists(y => Same(x, y)));
                }
            }
            return intersection == null ? result : ToArray(intersection, method);
        }

        /// <summary>
        /// The non-null answers; a provider without the member is traced and skipped.
        /// </summary>
        private static List<object> CallAll(IEnumerable services, MethodBase method, object[] arguments)
        {
            List<object> answers = new List<object>();
            System.Type[] parameterTypes = System.Array.ConvertAll(method.GetParameters(), p => p.ParameterType);
            foreach (object service in services)
            {
                MethodInfo target = service.GetType().GetMethod(method.Name, parameterTypes);
                if (target == null)
                {
                    TraceMethodNotImplemented(method);
                    continue;
                }
                object answer = target.Invoke(service, arguments);
                if (answer != null)
                {
                    answers.Add(answer);
                }
            }
            return answers;
        }

        private static bool Same(object x, object y)
        {
            BaseView a = x as BaseView;
            BaseView b = y as BaseView;
            if (a != null && b != null && a.Id != null)
            {
                return a.Id == b.Id;
            }
            return Equals(x, y);
        }

        private static object ToArray(List<object> items, MethodBase method)
        {
            if (items == null)
            {
                return null;
            }
            System.Array array = System.Array.CreateInstance(((MethodInfo)method).ReturnType.GetElementType(), items.Count);
            for (int i = 0; i < items.Count; i++)
            {
                array.SetValue(items[i], i);
            }
            return array;
        }
    }
}
